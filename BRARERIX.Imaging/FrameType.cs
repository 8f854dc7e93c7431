using System;
using System.Runtime.InteropServices;

namespace BRARERIX.Imaging
{
    /// <summary>
    /// Represents a specific video format used for images captured
    /// </summary>
    public class FrameType
    {
        internal unsafe DShowLib.FrameTypeInfo* m_pInfo;

        /// <summary>
        /// Initialize a new instance of FrameType
        /// </summary>
        public unsafe FrameType()
        {
            m_pInfo = (DShowLib.FrameTypeInfo*)Marshal.AllocHGlobal(sizeof(DShowLib.FrameTypeInfo));
            *m_pInfo = new DShowLib.FrameTypeInfo();
        }

        /// <summary>
        /// Initialize a new instance of FrameType with the given format, size and buffer size
        /// </summary>
        public unsafe FrameType(Guid subtype, int height, int width, int bufferSize) : this()
        {
            m_pInfo->subtype = subtype;
            m_pInfo->lHeight = height;
            m_pInfo->lWidth = width;
            m_pInfo->dwBufferSize = bufferSize;
        }

        internal unsafe FrameType(DShowLib.FrameTypeInfo* info) : this()
        {
            *m_pInfo = *info;
        }

        /// <summary>
        /// Frees the frame type information
        /// </summary>
        unsafe ~FrameType()
        {
            Marshal.FreeHGlobal((IntPtr)m_pInfo);
        }

        /// <summary>
        /// Returns the matching System.Drawing.Imaging.PixelFormat
        /// </summary>
        public System.Drawing.Imaging.PixelFormat PixelFormat
        {
            get
            {
                switch (BitsPerPixel)
                {
                    case 32: return System.Drawing.Imaging.PixelFormat.Format32bppRgb;
                    case 24: return System.Drawing.Imaging.PixelFormat.Format24bppRgb;
                    case 8: return System.Drawing.Imaging.PixelFormat.Format8bppIndexed;
                }
                if (Subtype == DShowLib.FrameTypeInfo.MEDIASUBTYPE_RGB565) return System.Drawing.Imaging.PixelFormat.Format16bppRgb565;
                if (Subtype == DShowLib.FrameTypeInfo.MEDIASUBTYPE_RGB555) return System.Drawing.Imaging.PixelFormat.Format16bppRgb555;
                return System.Drawing.Imaging.PixelFormat.Undefined;
            }
        }

        /// <summary>
        /// Returns or sets the image buffer size in bytes
        /// </summary>
        public unsafe int BufferSize 
        { 
            get { return m_pInfo->dwBufferSize; } 
            set { m_pInfo->dwBufferSize = value; }
        }

        /// <summary>
        /// Returns or sets the image width in pixels
        /// </summary>
        public unsafe int Width    
        { 
            get { return m_pInfo->lWidth;       } 
            set { m_pInfo->lWidth = value; }
        }

        /// <summary>
        /// Returns or sets the image height in pixels
        /// </summary>
        public unsafe int Height   
        { 
            get { return m_pInfo->lHeight;      }
            set { m_pInfo->lHeight = value; }
        }

        /// <summary>
        /// Returns the image format as System.Guid
        /// </summary>
        public unsafe Guid Subtype 
        { 
            get
            {
                return Util.SystemGuidFromWinGUID(m_pInfo);
            } 
        }

        /// <summary>
        /// Returns the number of bits per pixel
        /// </summary>
        public unsafe int BitsPerPixel 
        { 
            get { return m_pInfo->getBitsPerPixel();  } 
        }

        /// <summary>
        /// Returns the pixel buffer memory layout
        /// </summary>
        public unsafe bool IsBottomUp 
        { 
            get { return m_pInfo->isBottomUp(); } 
        }

        /// <summary>
        /// Compares two FrameType instances.
        /// </summary>
        public static bool operator==(FrameType left, FrameType right)
        {

            if (Object.ReferenceEquals(left, right))    // reference equals
                return true;        // !=(null, null) == false

            if (!Object.ReferenceEquals(left, null) && !Object.ReferenceEquals(right, null))
                return (left.Subtype == right.Subtype &&
                       left.Width == right.Width &&
                       left.Height == right.Height &&
                       left.BufferSize == right.BufferSize);

            return false;   // either left or right is null and other not
        }

        /// <summary>
        /// Compare two FrameType instances.
        /// </summary>
        public static bool operator!=(FrameType left, FrameType right)
        {
            return !(left == right);
        }
    }
}
