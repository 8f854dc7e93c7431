using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using ASCOM.DMKCCD;
using ASCOM.Interface;
using BRARERIX.Imaging;
using Microsoft.Win32;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Driver.Tests
{
    // Behind the licence check, on the stand-in camera serving one 64 x 48 grey frame made here.
    public class CameraFixture : IDisposable
    {
        public const int W = 64, H = 48;
        public const string DeviceFile = "/ASCOM/Camera/tisdevices.xml";
        public readonly string Frames = Path.Combine(Path.GetTempPath(), "dmkccd-frames-" + Guid.NewGuid().ToString("N"));

        public static byte Pixel(int x, int y) { return (byte)((x * 3 + y * 5) % 256); }

        public CameraFixture()
        {
            LicenceHelper.BeginBehindLicenceCheck();
            Directory.CreateDirectory(Frames);
            using (Bitmap bmp = new Bitmap(W, H, PixelFormat.Format24bppRgb))
            {
                for (int y = 0; y < H; y++)
                    for (int x = 0; x < W; x++)
                        bmp.SetPixel(x, y, Color.FromArgb(Pixel(x, y), Pixel(x, y), Pixel(x, y)));
                bmp.Save(Path.Combine(Frames, "frame1.png"), ImageFormat.Png);
            }
            Environment.SetEnvironmentVariable("STANDIN_CAMERA_FRAMES", Frames);
            // as the install does: the driver's device data where it reads it
            Directory.CreateDirectory(Path.GetDirectoryName(DeviceFile));
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tisdevices.xml"), DeviceFile, true);
        }

        public void Dispose()
        {
            Directory.Delete(Frames, true);
        }
    }

    public class CameraTests : IClassFixture<CameraFixture>
    {
        const string NotImplemented = "The method or operation is not implemented.";
        const string ExposureId = "{90D5702E-E43B-4366-AAEB-7A7A10B448B4}:{B57D3000-0AC6-4819-A609-272A33140ACA}:{99B44940-BFE1-4083-ADA1-BE703F4B8E08}";

        static CameraPropertiesForm ShownForm()
        {
            return Application.OpenForms.OfType<CameraPropertiesForm>().LastOrDefault();
        }

        static ICamera Connect()
        {
            ICamera cam = new Camera();
            cam.Connected = true;
            return cam;
        }

        static void WaitImageReady(ICamera cam)
        {
            for (int i = 0; i < 200 && !cam.ImageReady; i++)
                Thread.Sleep(50);
        }

        [Fact]
        public void Connect_ShowsForm_OpensDevice_ReadsPixelSize_RunsLiveY8()
        {
            ICamera cam = Connect();
            try
            {
                CameraPropertiesForm form = ShownForm();
                Assert.NotNull(form);
                Assert.True(form.Visible);
                ICImagingControl ic = form.GetImagingControl();
                Assert.True(cam.Connected);
                Assert.True(ic.DeviceValid);
                Assert.Equal("DMx 31AU03.AS", cam.Description);
                Assert.Equal(4.65, cam.PixelSizeX, 4);
                Assert.Equal(4.65, cam.PixelSizeY, 4);
                Assert.Equal(CameraFixture.W, cam.CameraXSize);
                Assert.Equal(CameraFixture.H, cam.CameraYSize);
                Assert.True(ic.LiveVideoRunning);
                Assert.Equal(ICImagingControlColorformats.ICY8, ic.MemoryCurrentGrabberColorformat);
            }
            finally
            {
                cam.Connected = false;
            }
        }

        [Fact]
        public void Exposure_SetsExposureProperty_ExposesThenIdle_ImageArrayFromStartXY()
        {
            ICamera cam = Connect();
            try
            {
                ICImagingControl ic = ShownForm().GetImagingControl();
                cam.StartX = 5;
                cam.StartY = 7;
                cam.NumX = 10;
                cam.NumY = 6;
                cam.StartExposure(0.3, true);
                Assert.Equal(CameraStates.cameraExposing, cam.CameraState);
                Assert.False(cam.ImageReady);
                Assert.Equal(0.3, ((ICImagingControl3.VCDAbsoluteValueProperty)ic.VCDPropertyItems.FindInterface(ExposureId)).Value, 6);
                WaitImageReady(cam);
                Assert.True(cam.ImageReady);
                Assert.Equal(CameraStates.cameraIdle, cam.CameraState);

                int[,] image = (int[,])cam.ImageArray;
                Assert.Equal(new[] { 10, 6 }, new[] { image.GetLength(0), image.GetLength(1) });
                for (int y = 0; y < 6; y++)
                    for (int x = 0; x < 10; x++)
                        Assert.Equal(CameraFixture.Pixel(x + 5, y + 7), image[x, y]);
            }
            finally
            {
                cam.Connected = false;
            }
            // without a camera no exposure starts
            Camera unconnected = new Camera();
            Assert.Throws<NullReferenceException>(() => unconnected.StartExposure(0.3, true));
            Assert.Equal(CameraStates.cameraIdle, unconnected.CameraState);
        }

        [Fact]
        public void StopExposure_EndsExposingAtOnce()
        {
            Camera cam = (Camera)Connect();
            try
            {
                cam.NumX = 3;
                cam.NumY = 2;
                cam.StartExposure(1.0, true);
                Thread.Sleep(100);
                Assert.Equal(CameraStates.cameraExposing, cam.CameraState);
                cam.StopExposure();
                Assert.Equal(CameraStates.cameraIdle, cam.CameraState);
                Assert.True(cam.ImageReady);
                Assert.True(ShownForm().Enabled);
                // the image was snapped as the exposure stopped
                Assert.Equal(new int[,] { { 0, 5 }, { 3, 8 }, { 6, 11 } }, (int[,])cam.ImageArray);
            }
            finally
            {
                cam.Connected = false;
            }
        }

        [Fact]
        public void Disconnect_StopsLive_ClosesForm()
        {
            ICamera cam = Connect();
            CameraPropertiesForm form = ShownForm();
            ICImagingControl ic = form.GetImagingControl();
            cam.Connected = false;
            Assert.False(cam.Connected);
            Assert.False(ic.LiveVideoRunning);
            Assert.True(form.IsDisposed);
            Assert.DoesNotContain(form, Application.OpenForms.OfType<CameraPropertiesForm>());
        }

        [Fact]
        public void RegisterAndUnregister_InProfile()
        {
            const string key = @"Software\ASCOM\Camera Drivers\ASCOM.DMKCCD.Camera";
            Camera.RegisterASCOM(typeof(Camera));
            using (RegistryKey k = Registry.LocalMachine.OpenSubKey(key))
            {
                Assert.NotNull(k);
                Assert.Equal("DMKCCD Camera V1.3", k.GetValue(""));
            }
            Camera.UnregisterASCOM(typeof(Camera));
            Assert.Null(Registry.LocalMachine.OpenSubKey(key));
        }

        [Fact]
        public void FixedCapabilities_AsWritten()
        {
            ICamera cam = new Camera();
            cam.BinX = 2;
            cam.BinY = 2;
            cam.CoolerOn = true;
            cam.SetCCDTemperature = -10;
            Assert.Equal(new object[] { (short)1, (short)1, (short)1, (short)1, 20.0, 20.0, false, 0.0, 255, 1.0 },
                new object[] { cam.BinX, cam.BinY, cam.MaxBinX, cam.MaxBinY, cam.CCDTemperature, cam.SetCCDTemperature, cam.CoolerOn, cam.CoolerPower, cam.MaxADU, cam.LastExposureDuration });
            Assert.Equal(new[] { false, false, false, false, false, true, false, false },
                new[] { cam.CanAbortExposure, cam.CanAsymmetricBin, cam.CanGetCoolerPower, cam.CanPulseGuide, cam.CanSetCCDTemperature, cam.CanStopExposure, cam.HasShutter, cam.IsPulseGuiding });
        }

        [Fact]
        public void NotImplementedMembers_Throw()
        {
            ICamera cam = new Camera();
            Action[] members =
            {
                () => cam.AbortExposure(),
                () => cam.PulseGuide(default(GuideDirections), 100),
                () => { var v = cam.ElectronsPerADU; },
                () => { var v = cam.FullWellCapacity; },
                () => { var v = cam.HeatSinkTemperature; },
                () => { var v = cam.ImageArrayVariant; },
                () => { var v = cam.LastError; },
                () => { var v = cam.LastExposureStartTime; },
            };
            foreach (Action member in members)
                Assert.Equal(NotImplemented, Assert.Throws<Exception>(member).Message);
        }

        [Fact]
        public void Connect_UnknownDeviceId_Throws()
        {
            string shipped = File.ReadAllText(CameraFixture.DeviceFile);
            File.WriteAllText(CameraFixture.DeviceFile, shipped.Replace("DMx 31AU03.AS", "DMx 41AU02.AS"));
            Camera cam = new Camera();
            try
            {
                Assert.Throws<IndexOutOfRangeException>(() => cam.Connected = true);
            }
            finally
            {
                File.WriteAllText(CameraFixture.DeviceFile, shipped);
                ShownForm().Close();
            }
        }

        [Fact]
        public void Connect_WithoutCamera_StaysDisconnected()
        {
            string frames = Environment.GetEnvironmentVariable("STANDIN_CAMERA_FRAMES"), empty = Path.Combine(frames, "none");
            Directory.CreateDirectory(empty);
            Environment.SetEnvironmentVariable("STANDIN_CAMERA_FRAMES", empty);
            try
            {
                Camera cam = new Camera();
                cam.Connected = true;
                Assert.False(cam.Connected);
            }
            finally
            {
                Environment.SetEnvironmentVariable("STANDIN_CAMERA_FRAMES", frames);
                ShownForm().Close();
            }
        }
    }
}
