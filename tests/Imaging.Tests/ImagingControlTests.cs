using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using BRARERIX.Imaging;
using BRARERIX.Imaging.VCDHelpers;
using Xunit;

namespace Imaging.Tests
{
    // The imaging control as WCS and the camera driver use it, on frames each test writes for the stand-in camera.
    public class ImagingControlTests : IDisposable
    {
        private const string Exposure = "{90D5702E-E43B-4366-AAEB-7A7A10B448B4}";
        private readonly string frames = Path.Combine(Path.GetTempPath(), "camera-" + Guid.NewGuid().ToString("N"));
        private readonly string output = Path.Combine(Path.GetTempPath(), "camera-out-" + Guid.NewGuid().ToString("N"));
        private readonly List<ICImagingControl> controls = new List<ICImagingControl>();

        public ImagingControlTests()
        {
            LicenceHelper.BeginBehindLicenceCheck();
            Directory.CreateDirectory(frames);
            Directory.CreateDirectory(output);
            Environment.SetEnvironmentVariable("STANDIN_CAMERA_FRAMES", frames);
        }

        public void Dispose()
        {
            controls.ForEach(c => c.Dispose());
            Directory.Delete(frames, true);
            Directory.Delete(output, true);
        }

        // Writes an 8 x 4 frame whose pixel (x, y) has the colour rgb(x, y).
        private void Frame(string name, Func<int, int, Color> rgb)
        {
            using (Bitmap bmp = new Bitmap(8, 4, PixelFormat.Format24bppRgb))
            {
                for (int y = 0; y < 4; y++)
                    for (int x = 0; x < 8; x++)
                        bmp.SetPixel(x, y, rgb(x, y));
                bmp.Save(Path.Combine(frames, name), name.EndsWith(".png") ? ImageFormat.Png : ImageFormat.Bmp);
            }
        }

        private static Color Grey(int v) => Color.FromArgb(v, v, v);

        private ICImagingControl Control()
        {
            ICImagingControl ic = new ICImagingControl();
            controls.Add(ic);
            return ic;
        }

        private ICImagingControl OpenCamera()
        {
            ICImagingControl ic = Control();
            ic.ShowDeviceSettingsDialog();
            return ic;
        }

        [Fact]
        public void OpensTheCameraAndKeepsItsState()
        {
            Frame("a.png", (x, y) => Grey(1));
            ICImagingControl ic = OpenCamera();
            Assert.True(ic.DeviceValid);
            Assert.Equal("DMx 31AU03.AS", ic.Device);
            Assert.Equal(8, ic.ImageWidth);
            Assert.Equal(4, ic.ImageHeight);
            ic.MemoryCurrentGrabberColorformat = ICImagingControlColorformats.ICRGB24;
            string state = Path.Combine(output, "device.xml");
            ic.SaveDeviceStateToFile(state);

            ICImagingControl again = Control();
            Assert.False(again.DeviceValid);
            again.LoadDeviceStateFromFile(state, true);
            Assert.True(again.DeviceValid);
            Assert.Equal("DMx 31AU03.AS", again.Device);
            Assert.Equal(ic.VideoFormat, again.VideoFormat);
            Assert.Equal(ICImagingControlColorformats.ICRGB24, again.MemoryCurrentGrabberColorformat);
        }

        [Fact]
        public void OpeningFailsWithoutFramesOrWithoutAReadableStateFile()
        {
            Frame("a.png", (x, y) => Grey(1));
            string state = Path.Combine(output, "device.xml"), broken = Path.Combine(output, "broken.xml");
            OpenCamera().SaveDeviceStateToFile(state);
            File.WriteAllText(broken, "no state");
            ICImagingControl ic = Control();
            Assert.Throws<ICException>(() => ic.LoadDeviceStateFromFile(Path.Combine(output, "none.xml"), true));
            Assert.Throws<ICException>(() => ic.LoadDeviceStateFromFile(broken, true));
            Assert.False(ic.DeviceValid);

            File.Delete(Path.Combine(frames, "a.png"));
            ic.ShowDeviceSettingsDialog();
            Assert.False(ic.DeviceValid);
            Assert.Throws<ICException>(() => ic.LoadDeviceStateFromFile(state, true));
            Assert.False(ic.DeviceValid);
            Assert.Throws<ICException>(() => ic.MemorySnapImage());
        }

        [Fact]
        public void LiveVideoSnapsTheFramesInTurnAndStaysOnTheLast()
        {
            Frame("1.png", (x, y) => Grey(10));
            Frame("2.bmp", (x, y) => Grey(200));
            ICImagingControl ic = OpenCamera();
            ic.LiveStart();
            Assert.True(ic.LiveVideoRunning);
            ic.MemorySnapImage();
            Assert.Equal(10, ic.ImageActiveBuffer[0, 0]);
            ic.MemorySnapImage();
            Assert.Equal(200, ic.ImageActiveBuffer[0, 0]);
            ic.MemorySnapImage();
            Assert.Equal(200, ic.ImageActiveBuffer[0, 0]);
            ic.LiveStop();
            Assert.False(ic.LiveVideoRunning);
            // the ring buffers change between two runs of live video
            ic.ImageRingBufferSize = 3;
            Assert.Equal(3, ic.ImageBuffers.Length);
        }

        [Fact]
        public void ReadsAFrameInY8AndRgb24()
        {
            Frame("a.png", (x, y) => Color.FromArgb(10 * x, 50 * y, 7));
            ICImagingControl ic = OpenCamera();
            Assert.Equal(PixelFormat.Format8bppIndexed, ic.MemoryPixelFormat);
            ic.MemorySnapImage();
            ImageBuffer y8 = ic.ImageActiveBuffer;
            Assert.Equal(8, y8.BitsPerPixel);
            Assert.Equal(4, y8.Lines);
            Assert.Equal(8, y8.PixelPerLine);
            int grey = (10 * 5 * 299 + 50 * 2 * 587 + 7 * 114 + 500) / 1000;
            Assert.Equal(grey, y8[5, 2]);
            Assert.Equal(grey, y8[2 * 8 + 5]);
            using (Bitmap bmp = y8.Bitmap)
            {
                Assert.Equal(PixelFormat.Format8bppIndexed, bmp.PixelFormat);
                Assert.Equal(Grey(grey).ToArgb(), bmp.GetPixel(5, 2).ToArgb());
            }

            ic.MemoryPixelFormat = PixelFormat.Format24bppRgb;
            Assert.Equal(ICImagingControlColorformats.ICRGB24, ic.MemoryCurrentGrabberColorformat);
            ic.MemorySnapImage();
            ImageBuffer rgb = ic.ImageActiveBuffer;
            Assert.Equal(24, rgb.BitsPerPixel);
            Assert.Equal(PixelFormat.Format24bppRgb, ic.MemoryPixelFormat);
            // RGB24 lies bottom-up, blue first: line 0 of the buffer is the frame's last line.
            Assert.Equal(7, rgb[5 * 3, 0]);
            Assert.Equal(150, rgb[5 * 3 + 1, 0]);
            Assert.Equal(50, rgb[5 * 3 + 2, 0]);
            Assert.Equal(50, rgb[3 * 8 * 3 + 5 * 3 + 2]);
            // libgdiplus reads 24-bit pixels of a caller's buffer 4 bytes apart, so only the Bitmap's shape is checked here.
            using (Bitmap bmp = rgb.Bitmap)
            {
                Assert.Equal(PixelFormat.Format24bppRgb, bmp.PixelFormat);
                Assert.Equal(new Size(8, 4), bmp.Size);
            }
        }

        [Fact]
        public void ByteIndexersRefuseIndexesOutsideTheImage()
        {
            Frame("a.png", (x, y) => Grey(1));
            ICImagingControl ic = OpenCamera();
            ic.MemorySnapImage();
            ImageBuffer buf = ic.ImageActiveBuffer;
            Assert.Throws<ArgumentOutOfRangeException>(() => buf[8, 0]);
            Assert.Throws<ArgumentOutOfRangeException>(() => buf[-1, 0]);
            Assert.Throws<ArgumentOutOfRangeException>(() => buf[0, 4]);
            Assert.Throws<ArgumentOutOfRangeException>(() => buf[32]);
            Assert.Throws<ArgumentOutOfRangeException>(() => buf[-1]);
            Assert.Throws<ArgumentOutOfRangeException>(() => buf[0, 4] = 1);
            Assert.Throws<ArgumentOutOfRangeException>(() => buf[32] = 1);
        }

        [Fact]
        public void MemoryPixelFormatMapsToColourFormatsAndRefusesOthers()
        {
            Frame("a.png", (x, y) => Grey(1));
            ICImagingControl ic = OpenCamera();
            ic.MemoryPixelFormat = PixelFormat.Format32bppRgb;
            Assert.Equal(ICImagingControlColorformats.ICRGB32, ic.MemoryCurrentGrabberColorformat);
            ic.MemoryCurrentGrabberColorformat = ICImagingControlColorformats.ICY8;
            Assert.Equal(PixelFormat.Format8bppIndexed, ic.MemoryPixelFormat);
            Assert.Throws<ArgumentException>(() => ic.MemoryPixelFormat = PixelFormat.Format48bppRgb);
            Assert.Equal(ICImagingControlColorformats.ICY8, ic.MemoryCurrentGrabberColorformat);
        }

        [Fact]
        public void SavesTheFrameAsReadableImageFiles()
        {
            Frame("a.png", (x, y) => Grey(20 * x + y));
            ICImagingControl ic = OpenCamera();
            ic.MemorySnapImage();
            string memory = Path.Combine(output, "memory.bmp"), bitmap = Path.Combine(output, "buffer.bmp"), jpeg = Path.Combine(output, "buffer.jpg");
            ic.MemorySaveImage(memory);
            ic.ImageActiveBuffer.SaveAsBitmap(bitmap);
            ic.ImageActiveBuffer.SaveAsJpeg(jpeg, 100);
            foreach (string file in new[] { memory, bitmap })
                using (Bitmap bmp = new Bitmap(file))
                {
                    Assert.Equal(new Size(8, 4), bmp.Size);
                    Assert.Equal(Grey(20 * 6 + 3).ToArgb(), bmp.GetPixel(6, 3).ToArgb());
                }
            using (Bitmap bmp = new Bitmap(jpeg))
            {
                Assert.Equal(ImageFormat.Jpeg.Guid, bmp.RawFormat.Guid);
                Assert.Equal(new Size(8, 4), bmp.Size);
                Assert.InRange(bmp.GetPixel(6, 3).G, 20 * 6 + 3 - 12, 20 * 6 + 3 + 12);
            }
            Assert.Throws<ICException>(() => ic.MemorySaveImage(Path.Combine(output, "missing", "x.bmp")));
        }

        [Fact]
        public void DevicePropertiesKeepWhatIsSetOnThem()
        {
            Frame("a.png", (x, y) => Grey(1));
            ICImagingControl ic = OpenCamera();
            ICImagingControl3.VCDAbsoluteValueProperty exposure = (ICImagingControl3.VCDAbsoluteValueProperty)ic.VCDPropertyItems.FindInterface(
                Exposure + ":" + VCDIDs.VCDElement_Value + ":" + VCDIDs.VCDInterface_AbsoluteValue);
            exposure.Value = 0.25;
            ic.VCDPropertyItems.Update();
            Assert.Equal(0.25, ((ICImagingControl3.VCDAbsoluteValueProperty)ic.VCDPropertyItems.FindInterface(
                Exposure + ":" + VCDIDs.VCDElement_Value + ":" + VCDIDs.VCDInterface_AbsoluteValue)).Value);

            VCDSimpleProperty props = VCDSimpleModule.GetSimplePropertyContainer(ic.VCDPropertyItems);
            Assert.True(props.Available(VCDIDs.VCDID_Gain));
            Assert.True(props.AutoAvailable(VCDIDs.VCDID_Exposure));
            props.Automation[VCDIDs.VCDID_Exposure] = true;
            Assert.True(props.Automation[VCDIDs.VCDID_Exposure]);
            Assert.True(props.RangeMin(VCDIDs.VCDID_Brightness) < props.RangeMax(VCDIDs.VCDID_Brightness));
            props.RangeValue[VCDIDs.VCDID_Brightness] = props.RangeMax(VCDIDs.VCDID_Brightness);
            Assert.Equal(props.RangeMax(VCDIDs.VCDID_Brightness), props.RangeValue[VCDIDs.VCDID_Brightness]);
        }

        [Fact]
        public void APropertyTheCameraLacksIsNotFound()
        {
            Frame("a.png", (x, y) => Grey(1));
            ICImagingControl ic = OpenCamera();
            VCDSimpleProperty props = VCDSimpleModule.GetSimplePropertyContainer(ic.VCDPropertyItems);
            Assert.False(props.Available(VCDIDs.VCDID_Focus));
            Assert.False(props.AutoAvailable(VCDIDs.VCDID_Brightness));
            Exception ex = Assert.Throws<Exception>(() => props.RangeValue[VCDIDs.VCDID_Focus]);
            Assert.Contains("not found", ex.Message);
            ex = Assert.Throws<Exception>(() => props.Automation[VCDIDs.VCDID_Gain] = true);
            Assert.Contains("not found", ex.Message);
        }

        [Fact]
        public void ImageAvailableDeliversTheBufferJustFilled()
        {
            Frame("1.png", (x, y) => Grey(30));
            Frame("2.png", (x, y) => Grey(60));
            Frame("3.png", (x, y) => Grey(90));
            ICImagingControl ic = Control();
            ic.ImageRingBufferSize = 2;
            ic.ShowDeviceSettingsDialog();
            List<int> indexes = new List<int>(), values = new List<int>();
            ic.ImageAvailable += (sender, e) =>
            {
                Assert.Same(ic, sender);
                indexes.Add(e.bufferIndex);
                values.Add(e.ImageBuffer[0, 0]);
                Assert.Equal(e.bufferIndex, e.ImageBuffer.Index);
            };
            ic.LiveStart();
            ic.MemorySnapImage();
            ic.MemorySnapImage();
            ic.MemorySnapImage();
            Assert.Equal(new[] { 0, 1, 0 }, indexes);
            Assert.Equal(new[] { 30, 60, 90 }, values);
            Assert.Equal(0, ic.ImageActiveBuffer.Index);
        }

        [Fact]
        public void TheDeviceOverlayShowsInTheFramesWhileEnabledButNotItsDropOutColour()
        {
            Frame("a.png", (x, y) => Grey(10));
            ICImagingControl ic = OpenCamera();
            OverlayBitmap overlay = ic.OverlayBitmapAtPath[PathPositions.Device];
            Assert.Equal(PathPositions.Device, overlay.PathPosition);
            overlay.DropOutColor = Color.Magenta;
            overlay.Fill(Color.Magenta);
            overlay.DrawLine(Color.White, 0, 1, 7, 1);
            overlay.Enable = true;
            ic.MemorySnapImage();
            Assert.Equal(new[] { 10, 255, 10 }, new int[] { ic.ImageActiveBuffer[3, 0], ic.ImageActiveBuffer[3, 1], ic.ImageActiveBuffer[3, 2] });

            // the overlay of OverlayBitmapPosition is handed out before the frame is drawn on
            ic.OverlayBitmapPosition = PathPositions.Device;
            ic.OverlayUpdate += (sender, e) => e.overlay.DrawSolidRect(Color.White, 0, 2, 8, 3);
            ic.MemorySnapImage();
            Assert.Equal(255, ic.ImageActiveBuffer[3, 2]);
            overlay.Enable = false;
            ic.MemorySnapImage();
            Assert.Equal(10, ic.ImageActiveBuffer[3, 1]);
        }

        [Fact]
        public void RecordsTheSnappedFramesAsAnUncompressedAvi()
        {
            Frame("1.png", (x, y) => Grey(10));
            Frame("2.png", (x, y) => Grey(20));
            ICImagingControl ic = OpenCamera();
            string file = Path.Combine(output, "video.avi");
            Assert.Throws<ICException>(() => ic.AviStartCapture(file, "no such compressor"));
            ic.AviStartCapture(file, Assert.Single(ic.AviCompressors));
            ic.MemorySnapImageSequence(3);
            ic.AviStopCapture();

            byte[] avi = File.ReadAllBytes(file);
            Func<int, string> id = at => Encoding.ASCII.GetString(avi, at, 4);
            Func<int, int> dword = at => BitConverter.ToInt32(avi, at);
            Assert.Equal(new[] { "RIFF", "AVI ", "hdrl", "avih", "strl", "strh", "vids", "strf" }, new[] { id(0), id(8), id(20), id(24), id(96), id(100), id(108), id(164) });
            Assert.Equal(avi.Length - 8, dword(4));
            Assert.Equal(new[] { 3, 8, 4, 3 }, new[] { dword(48), dword(64), dword(68), dword(140) }); // frames, width, height, stream length
            Assert.Equal(new[] { 40, 8, 4, 8 << 16 | 1 }, new[] { dword(172), dword(176), dword(180), dword(184) }); // 8 bit, one plane
            int movi = 172 + 40 + 1024;
            Assert.Equal("movi", id(movi + 8));
            for (int i = 0; i < 3; i++)
            {
                Assert.Equal("00db", id(movi + 12 + 40 * i));
                Assert.Equal(32, dword(movi + 16 + 40 * i));
                Assert.Equal(i == 0 ? 10 : 20, avi[movi + 20 + 40 * i]);
            }
            Assert.Equal("idx1", id(movi + 12 + 120));
            Assert.Equal(48, dword(movi + 16 + 120));
        }

        [FilterInfo("Test filter")]
        public class TestFilter : FrameFilterImpl
        {
            public TestFilter() { AddDataParam("data", data => { }, () => new byte[3]); }
            public override void GetSupportedInputTypes(ArrayList frameTypes) { }
            public override bool GetTransformOutputTypes(FrameType inType, ArrayList outTypes) => false;
            public override bool Transform(IFrame src, IFrame dest) => false;
        }

        private static string CreationName(FrameFilter filter) =>
            ((FrameFilterInfo)typeof(FrameFilter).GetField("m_CreationInfo", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(filter)).Name;

        [Fact]
        public unsafe void CreatesTheProgramsFrameFiltersByInstanceAndByName()
        {
            // the filter is looked up in the program's assembly: this one runs as the program here
            if (Assembly.GetEntryAssembly() == null)
                AppDomain.CurrentDomain.ExecuteAssembly(typeof(Program).Assembly.Location);
            ICImagingControl ic = Control();
            FrameFilter filter = ic.FrameFilterCreate(new TestFilter());
            Assert.Equal("Test filter", CreationName(filter));
            Assert.Equal("Test filter", CreationName(ic.FrameFilterCreate("Test filter")));
            Assert.Throws<System.Runtime.InteropServices.COMException>(() => ic.FrameFilterCreate("No such filter"));

            // the camera's calls through the filter's adapter reach its parameter lock and its data parameters
            Assembly library = typeof(FrameFilter).Assembly;
            object ocx = typeof(FrameFilter).GetField("m_FrameFilter", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(filter);
            object adapter = new IntPtr(((StandInCamera.StandInFrameFilter)ocx).Adapter);
            Func<string, object[], object> call = (name, args) => library.GetType("Module").GetMethod(name).Invoke(null, new[] { adapter }.Concat(args).ToArray());
            call("AdapterLockParams", new object[0]);
            call("AdapterUnlockParams", new object[0]);
            uint length = 0;
            fixed (char* name = "data")
                Assert.Equal(0, call("AdapterGetDataParamLength", new object[] { (IntPtr)name, (IntPtr)(&length) }));
            Assert.Equal(3u, length);
        }

        [Fact]
        public void LosesTheDeviceWhenItsFramesAreGone()
        {
            Frame("a.png", (x, y) => Grey(1));
            ICImagingControl ic = OpenCamera();
            int lost = 0;
            ic.DeviceLost += (sender, e) => lost++;
            ic.LiveStart();
            ic.MemorySnapImage();
            Directory.Delete(frames, true);
            Assert.Throws<ICException>(() => ic.MemorySnapImage());
            Assert.Equal(1, lost);
            Assert.False(ic.DeviceValid);
            Directory.CreateDirectory(frames);
        }

        [Fact]
        public void AClickOnTheControlRaisesMouseDownAtItsPosition()
        {
            ICImagingControl ic = Control();
            ICImagingControl.MouseEventArgs down = null;
            ic.MouseDown += (sender, e) => down = e;
            System.Windows.Forms.Control view = ic.Controls[0];
            object[] click = { Message.Create(view.Handle, 0x201, (IntPtr)1, (IntPtr)(7 << 16 | 5)) }; // WM_LBUTTONDOWN at (5, 7)
            typeof(System.Windows.Forms.Control).GetMethod("WndProc", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(view, click);
            Assert.NotNull(down);
            Assert.Equal(new object[] { MouseButtons.Left, 5, 7 }, new object[] { down.Button, down.x, down.y });
        }
    }

    // The tests' program: the frame filter test runs it, so that this assembly is the entry assembly as a program's is.
    public static class Program
    {
        public static void Main()
        {
        }
    }
}
