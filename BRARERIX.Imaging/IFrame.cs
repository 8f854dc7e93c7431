using System;
using System.Linq;

namespace BRARERIX.Imaging
{
    /// <summary>
    /// This class delivers the access to frame buffer and other
    /// properties for the media data, as video/image frame and audio frame.
    /// Use this to get the buffer bitmap data from the low level to save
    /// it into a file, for example.
    /// </summary>
    [Microsoft.VisualC.MiscellaneousBits(1)]
    public unsafe abstract class IFrame
    {
        /// <summary>
        /// Retrieves the raw buffer pointer to the current captured frame.
        /// </summary>
        public abstract byte* Ptr { get; }

        
        /// <summary>
        /// Get information about the captured image format
        /// </summary>
        public abstract FrameType FrameType { get; }

        /// <summary>
        /// Returns the start timestamp of the frame. (in sec)
        /// </summary>
        public abstract double SampleStartTime { get; }

        /// <summary>
        /// Returns the end timestamp of the frame. (in sec)
        /// </summary>
        public abstract double SampleEndTime { get; }
        
        /// <summary>
        /// Retrieves the raw buffer pointer to the current captured frame.
        /// </summary>
        public abstract IntPtr GetIntPtr();

        /// <summary>
        /// Copy from Src frame into the current frame using the MappingFilter
        /// </summary>
        /// 
        /// <param name="Src">IFrame to be copied from.</param>
        public abstract void CopyFrom( IFrame Src);

    }
}
