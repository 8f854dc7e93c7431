// Stand-in for the camera control's lists (devices, video formats, norms, channels, compressors, frame rates, stream
// containers, frame filters), its frame filter objects and its default frame handler sink.
using System;
using System.Collections;
using System.Collections.Generic;
using ICImagingControl3;

namespace StandInCamera
{
    public class ItemList<T> : IEnumerable
    {
        protected readonly List<T> Items;
        private readonly Func<T, string> name;

        public ItemList(IEnumerable<T> items, Func<T, string> name = null)
        {
            Items = new List<T>(items);
            this.name = name;
        }

        public int Count => Items.Count;
        public T this[int index] => Items[index - 1];
        public IEnumerator GetEnumerator() => Items.GetEnumerator();
        public int FindIndex(string itemName) => Items.FindIndex(i => name(i) == itemName) + 1;
    }

    public class StandInDevice : Device
    {
        public string Name { get; set; }
        public bool GetSerialNumber(out string serialNumber)
        {
            serialNumber = "";
            return false;
        }
    }

    public class StandInVideoFormat : VideoFormat
    {
        public string Name { get; set; }
        public int Width { get; set; }
        public int Height { get; set; }
        public int BitsPerPixel { get; set; }
    }

    public class DeviceList : ItemList<Device>, Devices
    {
        public DeviceList(IEnumerable<Device> items) : base(items, d => d.Name) { }
    }

    public class VideoFormatList : ItemList<VideoFormat>, VideoFormats
    {
        public VideoFormatList(IEnumerable<VideoFormat> items) : base(items, f => f.Name) { }
    }

    public class VideoNormList : ItemList<VideoNorm>, VideoNorms
    {
        public VideoNormList() : base(new VideoNorm[0], n => n.Name) { }
    }

    public class InputChannelList : ItemList<InputChannel>, InputChannels
    {
        public InputChannelList() : base(new InputChannel[0], c => c.Name) { }
    }

    public class AviCompressorList : ItemList<AviCompressor>, AviCompressors
    {
        public AviCompressorList() : base(new AviCompressor[] { new UncompressedAviCompressor() }, c => c.Name) { }
    }

    public class MediaStreamContainerList : ItemList<MediaStreamContainer>, MediaStreamContainers
    {
        public MediaStreamContainerList() : base(new MediaStreamContainer[0], c => c.Name) { }
    }

    public class FrameFilterInfoList : ItemList<FrameFilterInfo>, FrameFilterInfos
    {
        public FrameFilterInfoList() : base(new FrameFilterInfo[0], i => i.Name) { }
    }

    public class FrameRateList : ItemList<float>, DeviceFrameRates
    {
        public FrameRateList() : base(new float[0]) { }
        public int FindIndex(float value) => Items.IndexOf(value) + 1;
    }

    public class FrameFilterList : FrameFilters
    {
    }

    // A frame filter keeps the managed filter's adapter it was made for; there is no filter graph here to run it.
    public class StandInFrameFilter : FrameFilter
    {
        public long Adapter { get; set; }
    }

    public class StandInFrameHandlerSink : FrameHandlerSink
    {
        public BaseSinkTypes SinkType => BaseSinkTypes.BaseSinkTypeFrameHandler;
        public bool SinkModeRunning { get; set; } = true;
        public void Attach(IntPtr attachTarget) { }
    }
}
