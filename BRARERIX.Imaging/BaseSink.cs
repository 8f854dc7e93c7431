namespace BRARERIX.Imaging
{
    /// The sink the ImagingControl hands its images to.
    public abstract class BaseSink
    {
        public abstract bool SinkModeRunning { get; set; }

        internal abstract ICImagingControl3.IBaseSink BaseSinkPtr { get; }
    }

    /// The sink that keeps the images in the ImagingControl's ring buffer.
    public class FrameHandlerSink : BaseSink
    {
        internal ICImagingControl3.FrameHandlerSink m_Sink;

        internal FrameHandlerSink(ICImagingControl3.FrameHandlerSink sink)
        {
            m_Sink = sink;
        }

        public override bool SinkModeRunning
        {
            get { return m_Sink.SinkModeRunning; }
            set { m_Sink.SinkModeRunning = value; }
        }

        internal override ICImagingControl3.IBaseSink BaseSinkPtr
        {
            get { return m_Sink; }
        }
    }
}
