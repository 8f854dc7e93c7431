// Interfaces the *Class types implement and the library names, with the members their callers use.
// GUIDs not given by the other files follow their numbering (interface = class - 1).
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ICImagingControl3
{
    public enum ICImagingControlColorformats
    {
        ICRGB32 = 1,
        ICRGB24 = 2,
        ICRGB565 = 3,
        ICRGB555 = 4,
        ICY8 = 5,
        ICUYVY = 6,
        ICY800 = 7,
        ICYGB1 = 8,
        ICYGB0 = 9,
        ICBY8 = 10
    }

    #region Helper Interfaces

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557DFA"), TypeLibType((short)0x1040)]
    public interface IImageBuffer
    {
        [DispId(1)]
        int Lines { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void SaveImage(
            [In, MarshalAs(UnmanagedType.BStr)] string Filename);

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetImageData();

        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ReleaseImageData(
            [In, MarshalAs(UnmanagedType.Struct)] ref object Buffer);

        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int GetDib();

        [DispId(6)]
        int PixelPerLine { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Lock();

        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Unlock();

        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ForceUnlock();

        [DispId(10)]
        bool Locked { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(11)]
        double SampleStartTime { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(12)]
        double SampleEndTime { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void SaveAsJpeg(
            [In, MarshalAs(UnmanagedType.BStr)] string Filename,
            [In] int qualitiy);

        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void SaveAsBitmap(
            [In, MarshalAs(UnmanagedType.BStr)] string Filename,
            [In] ICImagingControlColorformats Colorformat);

        [DispId(15)]
        int Index { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(16)]
        bool WasLockedFlag { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(17)]
        FrameType FrameType { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(18)]
        long ImageDataPtr { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557DFC"), TypeLibType((short)0x1040)]
    public interface IImageBuffers : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        ImageBuffer this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(2)]
        int CurrentIndex { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557DFE"), TypeLibType((short)0x1040)]
    public interface IDevice
    {
        [DispId(1)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(-523)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool GetSerialNumber(
            [MarshalAs(UnmanagedType.BStr)] out string SerialNumber);
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E00"), TypeLibType((short)0x1040)]
    public interface IDevices : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        Device this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int FindIndex(
            [In, MarshalAs(UnmanagedType.BStr)] string DeviceName);
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E02"), TypeLibType((short)0x1040)]
    public interface VideoFormat
    {
        [DispId(1)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(2)]
        int Width { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(3)]
        int Height { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(4)]
        int BitsPerPixel { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E06"), TypeLibType((short)0x1040)]
    public interface VideoNorm
    {
        [DispId(1)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E0A"), TypeLibType((short)0x1040)]
    public interface InputChannel
    {
        [DispId(1)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E0C"), TypeLibType((short)0x1040)]
    public interface IInputChannels : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        InputChannel this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int FindIndex(
            [In, MarshalAs(UnmanagedType.BStr)] string DeviceName);
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E0E"), TypeLibType((short)0x1040)]
    public interface IAviCompressor
    {
        [DispId(1)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(2)]
        bool PropertyPageAvailable { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(-522)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ShowPropertyPage();

        [DispId(3)]
        int CompressorDataSize { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(-521)]
        object CompressorData { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)] get; }
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E10"), TypeLibType((short)0x1040)]
    public interface IAviCompressors : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        AviCompressor this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int FindIndex(
            [In, MarshalAs(UnmanagedType.BStr)] string DeviceName);
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E12"), TypeLibType((short)0x1040)]
    public interface IDeviceFrameRates : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        float this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int FindIndex(
            [In] float ValueToFind);
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E16"), TypeLibType((short)0x1040)]
    public interface IFrameType
    {
        [DispId(1)]
        string SubtypeGUID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(2)]
        int Width { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(3)]
        int Height { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(4)]
        int Buffersize { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(5)]
        int BitsPerPixel { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    [ComImport(), Guid("99B44937-BFE0-4083-ADA1-BE703F4B8E29"), TypeLibType((short)0x1040), DefaultMember("SinkType")]
    public interface IBaseSink
    {
        [DispId(0)]
        BaseSinkTypes SinkType { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(1)]
        bool SinkModeRunning { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(2), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Attach(
            [In] IntPtr pAttachTarget);
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E18"), TypeLibType((short)0x1040), DefaultMember("SinkType")]
    public interface IMediaStreamSink : IBaseSink
    {
        [DispId(2), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void Attach(
            [In] IntPtr pAttachTarget);

        [DispId(3)]
        string Filename { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(4)]
        MediaStreamContainer StreamContainer { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(5)]
        AviCompressor Codec { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(6)]
        FrameFilters FrameFilters { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(7)]
        bool FrameTimeCorrection { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E1A"), TypeLibType((short)0x1040), DefaultMember("SinkType")]
    public interface FrameHandlerSink : IBaseSink
    {
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E1C"), TypeLibType((short)0x1040)]
    public interface MediaStreamContainer
    {
        [DispId(1)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(2)]
        string ID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(3)]
        bool CustomCodecSupported { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(4)]
        string PreferredFileExtension { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E1E"), TypeLibType((short)0x1040)]
    public interface IMediaStreamContainers : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        MediaStreamContainer this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int FindIndex(
            [In, MarshalAs(UnmanagedType.BStr)] string ContainerName);
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E20"), TypeLibType((short)0x1040)]
    public interface FrameFilter
    {
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E22"), TypeLibType((short)0x1040)]
    public interface FrameFilters
    {
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E24"), TypeLibType((short)0x1040)]
    public interface FrameFilterInfo
    {
        [DispId(1)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(2)]
        string ModulePath { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E26"), TypeLibType((short)0x1040)]
    public interface IFrameFilterInfos
    {
        [DispId(0)]
        FrameFilterInfo this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557F00"), TypeLibType((short)0x1040)]
    public interface IBSTRCollection : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int FindItem(
            [In, MarshalAs(UnmanagedType.BStr)] string Item);
    }

    #endregion

    #region Co-Class Interfaces

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557DFA"), CoClass(typeof(ImageBufferClass))]
    public interface ImageBuffer : IImageBuffer {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557DFC"), CoClass(typeof(ImageBuffersClass))]
    public interface ImageBuffers : IImageBuffers {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557DFE"), CoClass(typeof(DeviceClass))]
    public interface Device : IDevice {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E00"), CoClass(typeof(DevicesClass))]
    public interface Devices : IDevices {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E04"), CoClass(typeof(VideoFormatsClass))]
    public interface VideoFormats : IVideoFormats {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E08"), CoClass(typeof(VideoNormsClass))]
    public interface VideoNorms : IVideoNorms {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E0C"), CoClass(typeof(InputChannelsClass))]
    public interface InputChannels : IInputChannels {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E0E"), CoClass(typeof(AviCompressorClass))]
    public interface AviCompressor : IAviCompressor {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E10"), CoClass(typeof(AviCompressorsClass))]
    public interface AviCompressors : IAviCompressors {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E12"), CoClass(typeof(DeviceFrameRatesClass))]
    public interface DeviceFrameRates : IDeviceFrameRates {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E14"), CoClass(typeof(OverlayBitmapClass))]
    public interface OverlayBitmap : IOverlayBitmap {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E16"), CoClass(typeof(FrameTypeClass))]
    public interface FrameType : IFrameType {}

    [ComImport(), Guid("99B44937-BFE0-4083-ADA1-BE703F4B8E29"), CoClass(typeof(BaseSinkClass))]
    public interface BaseSink : IBaseSink {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E18"), CoClass(typeof(MediaStreamSinkClass))]
    public interface MediaStreamSink : IMediaStreamSink {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E1E"), CoClass(typeof(MediaStreamContainersClass))]
    public interface MediaStreamContainers : IMediaStreamContainers {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E26")]
    public interface FrameFilterInfos : IFrameFilterInfos {}

    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557F00"), CoClass(typeof(BSTRCollectionClass))]
    public interface BSTRCollection : IBSTRCollection {}

    [ComImport(), Guid("99B44938-BFE1-4083-ADA1-BE703F4B8E00"), CoClass(typeof(VCDPropertyItemsClass))]
    public interface VCDPropertyItems : IVCDPropertyItems {}

    [ComImport(), Guid("99B44938-BFE1-4083-ADA1-BE703F4B8E01"), CoClass(typeof(VCDPropertyItemClass))]
    public interface VCDPropertyItem : IVCDPropertyItem {}

    [ComImport(), Guid("99B44938-BFE1-4083-ADA1-BE703F4B8E02"), CoClass(typeof(VCDPropertyElementsClass))]
    public interface VCDPropertyElements : IVCDPropertyElements {}

    [ComImport(), Guid("99B44938-BFE1-4083-ADA1-BE703F4B8E03"), CoClass(typeof(VCDPropertyElementClass))]
    public interface VCDPropertyElement : IVCDPropertyElement {}

    [ComImport(), Guid("99B44938-BFE1-4083-ADA1-BE703F4B8E05"), CoClass(typeof(VCDPropertyInterfaceClass))]
    public interface VCDPropertyInterface : IVCDPropertyInterface {}

    [ComImport(), Guid("99B44940-BFE1-4083-ADA1-BE703F4B8E03"), CoClass(typeof(VCDRangePropertyClass))]
    public interface VCDRangeProperty : IVCDRangeProperty {}

    [ComImport(), Guid("99B44940-BFE1-4083-ADA1-BE703F4B8E04"), CoClass(typeof(VCDSwitchPropertyClass))]
    public interface VCDSwitchProperty : IVCDSwitchProperty {}

    [ComImport(), Guid("99B44940-BFE1-4083-ADA1-BE703F4B8E05"), CoClass(typeof(VCDButtonPropertyClass))]
    public interface VCDButtonProperty : IVCDButtonProperty {}

    [ComImport(), Guid("99B44940-BFE1-4083-ADA1-BE703F4B8E06"), CoClass(typeof(VCDMapStringsPropertyClass))]
    public interface VCDMapStringsProperty : IVCDMapStringsProperty {}

    [ComImport(), Guid("99B44940-BFE1-4083-ADA1-BE703F4B8E08"), CoClass(typeof(VCDAbsoluteValuePropertyClass))]
    public interface VCDAbsoluteValueProperty : IVCDAbsoluteValueProperty {}

    #endregion

    #region Object Classes

    [ComImport(), ClassInterface(ClassInterfaceType.None), Guid("E0110BE7-EBF0-4612-B2F8-817194557E17")]
    public class FrameTypeClass : IFrameType, FrameType
    {
        [DispId(1)]
        public virtual extern string SubtypeGUID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(2)]
        public virtual extern int Width { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(3)]
        public virtual extern int Height { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(4)]
        public virtual extern int Buffersize { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(5)]
        public virtual extern int BitsPerPixel { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    #endregion
}
