// Stand-in for the camera, its driver and its COM control (CLSID e0110be7-ebf0-4612-b2f8-817194557141): serves the PNG
// or BMP files in the folder named by STANDIN_CAMERA_FRAMES as frames, in name order, one per snap, staying on the last.
// Its one device, "DMx 31AU03.AS", is there only while that folder holds images; a snap that finds none loses it. The
// device and sink overlays draw into the frames served; recording writes uncompressed AVI files. There is no display
// and no filter graph: display settings are kept, frame filter objects only keep the adapter they are given.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Xml.Linq;
using ICImagingControl3;

namespace StandInCamera
{
    public class CameraControl : IICImagingControl, IDisposable
    {
        public static readonly Guid Clsid = new Guid("e0110be7-ebf0-4612-b2f8-817194557141");
        public const string DeviceName = "DMx 31AU03.AS";
        internal const int E_FAIL = unchecked((int)0x80004005), E_INVALIDARG = unchecked((int)0x80070057);

        private readonly Dictionary<int, _IICImagingControlEvents> sinks = new Dictionary<int, _IICImagingControlEvents>();
        private int nextCookie = 1;
        private string[] frames;
        private int nextFrame, width, height, ringSize = 4;
        private StandInImageBuffers ring;
        private readonly List<StandInImageBuffers> retired = new List<StandInImageBuffers>();
        private ICImagingControlColorformats colorformat = ICImagingControlColorformats.ICY8;
        private readonly VcdItems vcd = new VcdItems();
        private readonly Stopwatch clock = Stopwatch.StartNew();
        private readonly Dictionary<PathPositions, StandInOverlayBitmap> overlays = new Dictionary<PathPositions, StandInOverlayBitmap>();
        private AviWriter avi;

        internal static COMException Error(string message, int hr = E_FAIL) => new COMException(message, hr);

        private static string[] FrameFiles()
        {
            string dir = Environment.GetEnvironmentVariable("STANDIN_CAMERA_FRAMES");
            if (string.IsNullOrEmpty(dir) || !Directory.Exists(dir))
                return new string[0];
            return Directory.GetFiles(dir).Where(f => new[] { ".png", ".bmp" }.Contains(Path.GetExtension(f).ToLowerInvariant()))
                .OrderBy(f => Path.GetFileName(f), StringComparer.Ordinal).ToArray();
        }

        // Event connection (the host's connection point cookie calls these).
        public int Advise(object sink)
        {
            sinks.Add(nextCookie, (_IICImagingControlEvents)sink);
            return nextCookie++;
        }

        public void Unadvise(int cookie) => sinks.Remove(cookie);

        private void Raise(Action<_IICImagingControlEvents> e)
        {
            foreach (_IICImagingControlEvents sink in sinks.Values.ToArray())
                e(sink);
        }

        // The host's mouse events, passed on.
        public void MouseDown(int button, int shift, short x, short y) => Raise(s => s.MouseDown(button, shift, x, y));
        public void MouseUp(int button, int shift, short x, short y) => Raise(s => s.MouseUp(button, shift, x, y));
        public void MouseMove(int button, int shift, short x, short y) => Raise(s => s.MouseMove(button, shift, x, y));

        // Device
        public bool DeviceValid => ring != null;
        public Devices Devices => new DeviceList(FrameFiles().Length > 0 ? new Device[] { new StandInDevice { Name = DeviceName } } : new Device[0]);

        public string Device
        {
            get => DeviceValid ? DeviceName : "";
            set
            {
                Close();
                if (value == "")
                    return;
                string[] files = FrameFiles();
                if (value != DeviceName || files.Length == 0)
                    throw Error("The device \"" + value + "\" is not connected.", E_INVALIDARG);
                using (Bitmap first = new Bitmap(files[0]))
                {
                    width = first.Width;
                    height = first.Height;
                }
                frames = files;
                nextFrame = 0;
                ReferenceTimeStart = ReferenceTimeCurrent = 0;
                ring = new StandInImageBuffers(ringSize, width, height, colorformat);
            }
        }

        private void Close()
        {
            AviStopCapture();
            LiveVideoRunning = false;
            if (ring != null)
                retired.Add(ring); // the library may still hold pointers into it; freed on Dispose
            ring = null;
        }

        public void Dispose()
        {
            Close();
            foreach (StandInImageBuffer buf in retired.SelectMany(r => r.Items))
                buf.Free();
            retired.Clear();
        }

        // Stands in for the driver's device dialog: the one device is chosen when it is connected.
        public void ShowDeviceSettingsDialog()
        {
            if (!DeviceValid && FrameFiles().Length > 0)
                Device = DeviceName;
        }

        public void ShowPropertyDialog() { }

        private string FormatName => "Y800 (" + width + "x" + height + ")";
        public VideoFormats VideoFormats => new VideoFormatList(DeviceValid
            ? new VideoFormat[] { new StandInVideoFormat { Name = FormatName, Width = width, Height = height, BitsPerPixel = 8 } } : new VideoFormat[0]);

        public string VideoFormat
        {
            get => DeviceValid ? FormatName : "";
            set
            {
                if (!DeviceValid || value != FormatName)
                    throw Error("The video format \"" + value + "\" is not supported.", E_INVALIDARG);
            }
        }

        public int ImageWidth => DeviceValid ? width : 0;
        public int ImageHeight => DeviceValid ? height : 0;
        public int ImageBitsPerPixel => Pixels.Bits(colorformat);

        public ICImagingControlColorformats MemoryCurrentGrabberColorformat
        {
            get => colorformat;
            set
            {
                Pixels.Bits(value); // refuses the formats the camera does not deliver
                colorformat = value;
            }
        }

        public int ImageRingBufferSize
        {
            get => ringSize;
            set
            {
                if (value < 1)
                    throw Error("The ring buffer needs at least one buffer.", E_INVALIDARG);
                if (LiveVideoRunning)
                    throw Error("The ring buffer size cannot change while live video runs.");
                ringSize = value;
                if (DeviceValid)
                {
                    retired.Add(ring);
                    ring = new StandInImageBuffers(ringSize, width, height, colorformat);
                }
            }
        }

        // Device state: the device, its video format, the memory colour format and the ring buffer size.
        public string SaveDeviceState()
        {
            if (!DeviceValid)
                throw Error("No device is open.");
            return new XElement("device_state", new XAttribute("device", Device), new XAttribute("videoformat", VideoFormat),
                new XAttribute("colorformat", colorformat), new XAttribute("ringbuffersize", ringSize)).ToString();
        }

        public void LoadDeviceState(string state, bool openDev)
        {
            try
            {
                XElement x = XElement.Parse(state);
                if (x.Name != "device_state")
                    throw new FormatException("not a device state");
                ICImagingControlColorformats format = (ICImagingControlColorformats)Enum.Parse(typeof(ICImagingControlColorformats), (string)x.Attribute("colorformat"));
                int size = (int)x.Attribute("ringbuffersize");
                string device = (string)x.Attribute("device"), videoFormat = (string)x.Attribute("videoformat");
                MemoryCurrentGrabberColorformat = format;
                if (!openDev)
                    return;
                Close();
                ImageRingBufferSize = size;
                Device = device;
                VideoFormat = videoFormat;
            }
            catch (Exception ex) when (!(ex is COMException))
            {
                throw Error("The device state cannot be read: " + ex.Message, E_INVALIDARG);
            }
        }

        public void SaveDeviceStateToFile(string filename)
        {
            string state = SaveDeviceState();
            try
            {
                File.WriteAllText(filename, state);
            }
            catch (Exception ex)
            {
                throw Error("The device state cannot be written: " + ex.Message);
            }
        }

        public void LoadDeviceStateFromFile(string filename, bool openDev)
        {
            string state;
            try
            {
                state = File.ReadAllText(filename);
            }
            catch (Exception ex)
            {
                throw Error("The device state cannot be read: " + ex.Message);
            }
            LoadDeviceState(state, openDev);
        }

        // Live video and snapping
        public bool LiveVideoRunning { get; private set; }

        public void LiveStart()
        {
            if (!DeviceValid)
                throw Error("No device is open.");
            LiveVideoRunning = true;
        }

        public void LiveStop() => LiveVideoRunning = false;

        // Fills the next ring buffer with the next frame (the last one again when all were served), draws the device and
        // sink overlays into it, records it and reports it.
        public void MemorySnapImage()
        {
            if (!DeviceValid)
                throw Error("No device is open.");
            if (FrameFiles().Length == 0)
            {
                Close();
                Raise(s => s.DeviceLost());
                throw Error("The device was lost.");
            }
            StandInImageBuffer buf = ring.Next();
            double start = clock.Elapsed.TotalSeconds;
            buf.Fill(frames[nextFrame], colorformat, start, clock.Elapsed.TotalSeconds);
            if (OverlayUpdateEventEnable)
                Raise(s => s.OverlayUpdate(Overlay(OverlayBitmapPosition), buf.SampleStartTime, buf.SampleEndTime));
            foreach (StandInOverlayBitmap overlay in new[] { Overlay(PathPositions.PATHPOSITION_DEVICE), Overlay(PathPositions.PATHPOSITION_SINK) })
                if (overlay.Enable)
                    buf.Draw(overlay);
            avi?.Add(buf);
            nextFrame = Math.Min(nextFrame + 1, frames.Length - 1);
            ring.Current = buf.Index;
            if (ReferenceTimeStart == 0)
                ReferenceTimeStart = start;
            ReferenceTimeCurrent = start;
            DeviceCountOfFramesNotDropped++;
            Raise(s => s.ImageAvailable(buf.Index));
        }

        public void MemorySnapImageSequence(int imageCount)
        {
            for (int i = 0; i < imageCount; i++)
                MemorySnapImage();
        }

        public ImageBuffers ImageBuffers => ring ?? throw Error("No device is open.");
        public ImageBuffer ImageActiveBuffer => ImageBuffers[ImageBuffers.CurrentIndex];
        public void MemorySaveImage(string filename) => ImageActiveBuffer.SaveImage(filename);
        public void MemorySaveImageJpeg(string filename, int quality) => ImageActiveBuffer.SaveAsJpeg(filename, quality);

        public void MemorySaveImageSequence(int sequenceLength, string filename)
        {
            for (int i = 1; i <= sequenceLength; i++)
            {
                MemorySnapImage();
                MemorySaveImage(Path.Combine(Path.GetDirectoryName(filename), Path.GetFileNameWithoutExtension(filename) + i + Path.GetExtension(filename)));
            }
        }

        public double ReferenceTimeStart { get; private set; }
        public double ReferenceTimeCurrent { get; private set; }
        public int DeviceCountOfFramesNotDropped { get; private set; }
        public int DeviceCountOfFramesDropped => 0;
        public int MemorySnapTimeout { get; set; } = -1;

        // VCD properties; the simple properties of those the camera has read and write them.
        public VCDPropertyItems VCDPropertyItems => DeviceValid ? vcd : throw Error("No device is open.");
        private VcdRange Range(string id) => (VcdRange)vcd.FindInterface(id + ":{B57D3000-0AC6-4819-A609-272A33140ACA}:{99B44940-BFE1-4083-ADA1-BE703F4B8E03}");
        private VcdRange GainRange_ => Range("{284C0E0F-010B-45BF-8291-09D90A459B28}");
        private VcdRange BrightnessRange_ => Range("{284C0E06-010B-45BF-8291-09D90A459B28}");
        private VcdSwitch ExposureSwitch => (VcdSwitch)vcd.FindInterface("{90D5702E-E43B-4366-AAEB-7A7A10B448B4}:{B57D3001-0AC6-4819-A609-272A33140ACA}:{99B44940-BFE1-4083-ADA1-BE703F4B8E04}");

        public int Brightness { get => BrightnessRange_.Value; set => BrightnessRange_.Value = value; }
        public bool BrightnessAuto { get; set; }
        public bool BrightnessAvailable => true;
        public bool BrightnessAutoAvailable => false;
        public object BrightnessRange => new[] { BrightnessRange_.RangeMin, BrightnessRange_.RangeMax };
        public int BrightnessDefault => BrightnessRange_.Default;
        public int Gain { get => GainRange_.Value; set => GainRange_.Value = value; }
        public bool GainAuto { get; set; }
        public bool GainAvailable => true;
        public bool GainAutoAvailable => false;
        public object GainRange => new[] { GainRange_.RangeMin, GainRange_.RangeMax };
        public int GainDefault => GainRange_.Default;
        public bool ExposureAuto { get => ExposureSwitch.Switch; set => ExposureSwitch.Switch = value; }
        public bool ExposureAutoAvailable => true;

        // Properties the camera does not have: their values are kept.
        public int Exposure { get; set; } public bool ExposureAvailable => false; public object ExposureRange => null; public int ExposureDefault => 0;
        public int Contrast { get; set; } public bool ContrastAuto { get; set; } public bool ContrastAvailable => false; public bool ContrastAutoAvailable => false; public object ContrastRange => null; public int ContrastDefault => 0;
        public int Hue { get; set; } public bool HueAuto { get; set; } public bool HueAvailable => false; public bool HueAutoAvailable => false; public object HueRange => null; public int HueDefault => 0;
        public int Saturation { get; set; } public bool SaturationAuto { get; set; } public bool SaturationAvailable => false; public bool SaturationAutoAvailable => false; public object SaturationRange => null; public int SaturationDefault => 0;
        public int Sharpness { get; set; } public bool SharpnessAuto { get; set; } public bool SharpnessAvailable => false; public bool SharpnessAutoAvailable => false; public object SharpnessRange => null; public int SharpnessDefault => 0;
        public int Gamma { get; set; } public bool GammaAuto { get; set; } public bool GammaAvailable => false; public bool GammaAutoAvailable => false; public object GammaRange => null; public int GammaDefault => 0;
        public int ColorEnable { get; set; } public bool ColorEnableAuto { get; set; } public bool ColorEnableAvailable => false; public bool ColorEnableAutoAvailable => false; public object ColorEnableRange => null; public int ColorEnableDefault => 0;
        public int WhiteBalance { get; set; } public bool WhiteBalanceAuto { get; set; } public bool WhiteBalanceAvailable => false; public bool WhiteBalanceAutoAvailable => false; public object WhiteBalanceRange => null; public int WhiteBalanceDefault => 0;
        public int BacklightCompensation { get; set; } public bool BacklightCompensationAuto { get; set; } public bool BacklightCompensationAvailable => false; public bool BacklightCompensationAutoAvailable => false; public object BacklightCompensationRange => null; public int BacklightCompensationDefault => 0;
        public int Pan { get; set; } public bool PanAuto { get; set; } public bool PanAvailable => false; public bool PanAutoAvailable => false; public object PanRange => null; public int PanDefault => 0;
        public int Tilt { get; set; } public bool TiltAuto { get; set; } public bool TiltAvailable => false; public bool TiltAutoAvailable => false; public object TiltRange => null; public int TiltDefault => 0;
        public int Roll { get; set; } public bool RollAuto { get; set; } public bool RollAvailable => false; public bool RollAutoAvailable => false; public object RollRange => null; public int RollDefault => 0;
        public int Zoom { get; set; } public bool ZoomAuto { get; set; } public bool ZoomAvailable => false; public bool ZoomAutoAvailable => false; public object ZoomRange => null; public int ZoomDefault => 0;
        public int Iris { get; set; } public bool IrisAuto { get; set; } public bool IrisAvailable => false; public bool IrisAutoAvailable => false; public object IrisRange => null; public int IrisDefault => 0;
        public int Focus { get; set; } public bool FocusAuto { get; set; } public bool FocusAvailable => false; public bool FocusAutoAvailable => false; public object FocusRange => null; public int FocusDefault => 0;

        // Norms, channels, rates, trigger, flipping, external transport: not offered; settings kept.
        public bool VideoNormAvailable => false; public string VideoNorm { get; set; } = ""; public VideoNorms VideoNorms => new VideoNormList();
        public bool InputChannelAvailable => false; public string InputChannel { get; set; } = ""; public InputChannels InputChannels => new InputChannelList();
        public bool DeviceFrameRateAvailable => false; public float DeviceFrameRate { get; set; } public DeviceFrameRates DeviceFrameRates => new FrameRateList();
        public float DeviceCurrentActualFrameRate => 0;
        public bool DeviceTriggerAvailable => false; public bool DeviceTrigger { get; set; }
        public bool DeviceFlipVerticalAvailable => false; public bool DeviceFlipVertical { get; set; }
        public bool DeviceFlipHorizontalAvailable => false; public bool DeviceFlipHorizontal { get; set; }
        public bool ExternalTransportAvailable => false; public ExternalTransportModes ExternalTransportMode { get; set; } = ExternalTransportModes.ET_MODE_STOP;
        public bool SignalDetectedAvailable => false; public bool SignalDetected => DeviceValid;
        public string DeviceUniqueName { get => Device; set => Device = value; }
        public bool DeBayerActive => false; public DeBayerStartPatterns DeBayerStartPattern { get; set; } public DeBayerModes DeBayerMode { get; set; }

        // Display settings: kept (there is no display).
        public bool LiveDisplay { get; set; } = true; public bool LiveDisplayDefault { get; set; } = true; public bool LiveShowLastBuffer { get; set; } = true;
        public bool LiveCaptureLastImage { get; set; } = true; public bool LiveCaptureContinuous { get; set; } public bool LiveCapturePause { get; set; } public bool LivePause { get; set; }
        public int LiveDisplayWidth { get; set; } public int LiveDisplayHeight { get; set; } public int LiveDisplayLeft { get; set; } public int LiveDisplayTop { get; set; }
        public int LiveDisplayOutputWidth => ImageWidth; public int LiveDisplayOutputHeight => ImageHeight;
        public float LiveDisplayZoomFactor { get; set; } = 1; public bool ScrollbarsEnabled { get; set; }
        public bool OverlayUpdateEventEnable { get; set; } = true; public PathPositions OverlayBitmapPosition { get; set; } = PathPositions.PATHPOSITION_DISPLAY;
        public bool SinkCompatibilityMode { get; set; } public IBaseSink Sink { get; set; } = new StandInFrameHandlerSink();
        public void Display() { }
        public void Refresh() { }
        public void DisplayImageBuffer(ImageBuffer imageBufferToDisplay) { }
        public void _SetDirty(int val) { }
        public OverlayBitmap OverlayBitmap => Overlay(OverlayBitmapPosition);
        public OverlayBitmap get_OverlayBitmapAtPath(PathPositions overlayToFetch) => Overlay(overlayToFetch);

        // One overlay per path position, the size of the image.
        private StandInOverlayBitmap Overlay(PathPositions path)
        {
            if (!overlays.TryGetValue(path, out StandInOverlayBitmap overlay))
                overlays[path] = overlay = new StandInOverlayBitmap(path);
            overlay.Fit(ImageWidth, ImageHeight);
            return overlay;
        }

        // Video recording, from the current frame on. Frame filters: none installed; a program's own filter is kept.
        public AviCompressors AviCompressors => new AviCompressorList();
        public MediaStreamContainers MediaStreamContainers => new MediaStreamContainerList();

        public void AviStartCapture(string filename, string compressor)
        {
            if (compressor != UncompressedAviCompressor.CompressorName)
                throw Error("The video compressor \"" + compressor + "\" is not installed.", E_INVALIDARG);
            if (!DeviceValid)
                throw Error("No device is open.");
            AviStopCapture();
            try
            {
                avi = new AviWriter(filename, width, height, ImageBitsPerPixel);
            }
            catch (Exception ex)
            {
                throw Error("The video file cannot be written: " + ex.Message);
            }
            if (ring.Current > 0)
                avi.Add(ring.Items[ring.Current - 1]);
        }

        public void AviStopCapture()
        {
            avi?.Dispose();
            avi = null;
        }

        public string FrameFilterPath { set { } }
        public FrameFilterInfos FrameFilterInfos => new FrameFilterInfoList();
        public FrameFilters DeviceFrameFilters { get; } = new FrameFilterList();
        public FrameFilters DisplayFrameFilters { get; } = new FrameFilterList();
        public FrameFilter FrameFilterCreate_(long filterPtr) => new StandInFrameFilter { Adapter = filterPtr };
        public FrameFilter FrameFilterCreateString(string filterName, string moduleName) => throw Error("The frame filter \"" + filterName + "\" is not installed.", E_INVALIDARG);
        public FrameFilter FrameFilterCreate(FrameFilterInfo info) => throw Error("No frame filter is installed.", E_INVALIDARG);

        // Raw memory access of the real control: nobody calls these.
        public object Picture => throw new NotImplementedException();
        public int GetGrabberPtr() => throw new NotImplementedException();
        public int MemoryGetDib() => throw new NotImplementedException();
        public object MemoryGetImageData() => throw new NotImplementedException();
        public void MemoryReleaseImageData(ref object buffer) => throw new NotImplementedException();
    }
}
