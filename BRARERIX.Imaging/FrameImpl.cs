using System.Linq;

namespace BRARERIX.Imaging
{
    /// <summary>
    /// This class delivers the access to frame buffer and other
    /// properties for the media sample, as video/image frame and audio frame.
    /// Use this to get the buffer bitmap data from the low level to save
    /// it into a file, for example.
    /// </summary>
    public unsafe class FrameImpl : IFrame
    {
        private unsafe DShowLib.IFrame*   m_pFrame;

        internal unsafe FrameImpl(DShowLib.IFrame * frame)
        {
            m_pFrame = frame;
        }


        public override byte* Ptr
        {
            get { return m_pFrame->pBuffer; }
        }

        public override FrameType FrameType
        {
            get { return new FrameType(&m_pFrame->frameType); }
        }

        public override double SampleStartTime
        {
            get { return m_pFrame->sampleStartTime; }
        }

        public override double SampleEndTime
        {
            get { return m_pFrame->sampleEndTime; }
        }

        public override System.IntPtr GetIntPtr()
        {
            return new System.IntPtr(m_pFrame->pBuffer);
        }

        public override void CopyFrom(IFrame Src)
        {
            long length = System.Math.Min(Src.FrameType.BufferSize, m_pFrame->frameType.dwBufferSize);
            System.Buffer.MemoryCopy(Src.Ptr, m_pFrame->pBuffer, length, length);
        }

        /// <summary>
        /// Invalidate the IFrame object. It should not
        /// be deleted, because it does not own the C++
        /// instance, this method let us know if the C++
        /// instance of IFrame is valid, or if it has
        /// been released.
        /// </summary>
        internal void invalidate()
        {
            m_pFrame = null;
        }        
    }
}
