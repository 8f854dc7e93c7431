using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ASCOM.Interface;
using ASCOM.Helper;
using System.IO;
using ASCOM.DMKCCD;
using System.Globalization;
using BRARERIX.Imaging;
using System.Data;
using System.Threading;

using ICImagingControl3;


namespace ASCOM.DMKCCD
{

    /// <summary>
    /// ASCOM Camera Driver for DMKCCD cameras.
    /// </summary>
    [Guid("372596fe-b085-4b4f-9c86-569ab046be4e")]
    [ClassInterface(ClassInterfaceType.None)]
    public class Camera : ICamera
    {

        /* Class variables */
        //ASCOM Driver ID
        private static string s_csDriverID = "ASCOM.DMKCCD.Camera";
        //ASCOM Driver Description
        private static string s_csDriverDescription = "DMKCCD Camera V1.3";

        // Camera Coordinates
        private BRARERIX.Imaging.ICImagingControl icImagingControl1;
        private ICImagingControl3.VCDAbsoluteValueProperty ExposureValue;
        private ICImagingControl3.VCDSwitchProperty ExposureAuto;

        int top, left, height, width;
        float pixelsizex, pixelsizey;
        
        StreamWriter log;
        int logSequence;

        bool imageReady;
        double Duration;
        DateTime startTime = DateTime.Now;
        DateTime stopTime = DateTime.Now;
        BRARERIX.Imaging.ImageBuffer ImgBuffer;
        private bool camExposing;
        [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_I2)]
        private int[,] imageArray;

        CameraPropertiesForm propertiesForm;

        static Camera camInstance = null;

        Thread exposureThread;

        private bool DEBUG = false;

        public Camera()
        {
            if (DEBUG)
            {
                log = new StreamWriter("C:/DMKCAM.log");
            }
            doLog("Camera()");
            camInstance = this;
            dataSet1 = new DataSet();
        }

        private static void RegUnregASCOM(bool bRegister)
        {
            ASCOM.Helper.Profile P = new ASCOM.Helper.Profile();

            P.DeviceTypeV = "Camera";
            if (bRegister)
            {
                P.Register(s_csDriverID, s_csDriverDescription);
            }
            else
            {
                P.Unregister(s_csDriverID);
            }
            try
            {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(P);
            }
            catch (System.Exception) { }
            P = null;
        }

        /// <summary>
        /// Registers the ASCOM.
        /// </summary>
        /// <param name="t">The t.</param>
        [ComRegisterFunction()]
        public static void RegisterASCOM(Type t)
        {
            RegUnregASCOM(true);
        }

        /// <summary>
        /// Unregisters the ASCOM.
        /// </summary>
        /// <param name="t">The t.</param>
        [ComUnregisterFunction()]
        public static void UnregisterASCOM(Type t)
        {
            RegUnregASCOM(false);
        }

        #region ICamera Members

        /// <summary>
        /// Aborts the exposure.
        /// </summary>
        public void AbortExposure()
        {
            throw new Exception("The method or operation is not implemented.");
        }

        /// <summary>
        /// Gets or sets the Binning.
        /// </summary>
        /// <value>The binning.</value>
        public short BinX
        {
            get
            {
                return 1;
            }
            set
            {
            }
        }

        public short BinY
        {
            get
            {
                return 1;
            }
            set
            {
            }
        }


        /// <summary>
        /// Gets the CCD Temperature
        /// </summary>
        /// <value>The CCD Temperature.</value>
        public double CCDTemperature
        {
            get {
                return 20.0;
            }
        }

        /// <summary>
        /// Gets the camera state.
        /// </summary>
        /// <value>The camera state.</value>
        public CameraStates CameraState
        {
            get {
                if (camExposing)
                {
                    return CameraStates.cameraExposing;
                }
                else
                {
                    return CameraStates.cameraIdle;
                }
            }
        }

        /// <summary>
        /// Gets the camera X size.
        /// </summary>
        /// <value>The size of the camera X.</value>
        public int CameraXSize
        {
            get
            {
                doLog("CameraXSize");
                doLog("Width:" + icImagingControl1.ImageWidth);
                return icImagingControl1.ImageWidth;
            }
        }

        /// <summary>
        /// Gets the camera Y size.
        /// </summary>
        /// <value>The size of the camera Y.</value>
        public int CameraYSize
        {
            get {
                doLog("CameraYSize");
                doLog("Height:" + icImagingControl1.ImageHeight);
                return icImagingControl1.ImageHeight;
            }
        }



        /// <summary>
        /// Gets a value indicating whether this instance can abort exposure.
        /// </summary>
        /// <value>
        /// 	<c>true</c> if this instance can abort exposure; otherwise, <c>false</c>.
        /// </value>
        public bool CanAbortExposure
        {
            get {
                doLog("can abort exposure");
                return false;
            }
        }

        /// <summary>
        /// Gets a value indicating whether this instance can asymmetric bin.
        /// </summary>
        /// <value>
        /// 	<c>true</c> if this instance can asymmetric bin; otherwise, <c>false</c>.
        /// </value>
        public bool CanAsymmetricBin
        {
            get {
                doLog("can asymmetric bin");
                return false;
            }
        }

        /// <summary>
        /// Gets a value indicating whether this instance can get cooler power.
        /// </summary>
        /// <value>
        /// 	<c>true</c> if this instance can get cooler power; otherwise, <c>false</c>.
        /// </value>
        public bool CanGetCoolerPower
        {
            get {
                doLog("can get cooler power");
                return false;
            }
        }

        /// <summary>
        /// Gets a value indicating whether this instance can pulse guide.
        /// </summary>
        /// <value>
        /// 	<c>true</c> if this instance can pulse guide; otherwise, <c>false</c>.
        /// </value>
        public bool CanPulseGuide
        {
            get {
                doLog("can pulse guide");
                return false;
            }
        }

        /// <summary>
        /// Gets a value indicating whether this instance can set CCD temperature.
        /// </summary>
        /// <value>
        /// 	<c>true</c> if this instance can set CCD temperature; otherwise, <c>false</c>.
        /// </value>
        public bool CanSetCCDTemperature
        {
            get {
                doLog("Can setp temperature");
                return false;
            }
        }

        /// <summary>
        /// Gets a value indicating whether this instance can stop exposure.
        /// </summary>
        /// <value>
        /// 	<c>true</c> if this instance can stop exposure; otherwise, <c>false</c>.
        /// </value>
        public bool CanStopExposure
        {
            get {
                doLog("Can stop exposure");
                return true;
            }
        }

        /// <summary>
        /// Shows the properties form.
        /// </summary>
        private void ShowCameraPropertiesForm()
        {
            doLog("ShowCameraPropertiesForm");
            propertiesForm.Show();
            propertiesForm.TopLevel = true;

            // Make sure we keep propertiesForm to avoid doing gabage collection!
            icImagingControl1 = propertiesForm.GetImagingControl();
            if (!propertiesForm.Modal)
            {
                propertiesForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
                propertiesForm.TopLevel = true;
            }
        }

        /// <summary>
        /// Gets a value indicating whether this <see cref="Camera"/> is connected.
        /// </summary>
        /// <value><c>true</c> if connected; otherwise, <c>false</c>.</value>
        public bool Connected
        {
            get
            {
                return icImagingControl1 != null && icImagingControl1.DeviceValid;
            }
            set
            {
                if (value)
                {
                    if (Connected)
                        return; // already connected
                    propertiesForm = new CameraPropertiesForm();
                    doLog("Connected::true Connect!");
                    ShowCameraPropertiesForm();

                    if (icImagingControl1.LiveVideoRunning)
                    {
                        icImagingControl1.LiveStop();
                    }

                    // Make sure to call this method to initialise current device
                    icImagingControl1.ShowDeviceSettingsDialog();
                    if (!icImagingControl1.DeviceValid)
                    {
                        return; // User didn't select any device
                    }
                    this.ReadDeviceDataFromXML(icImagingControl1.Device);
                    icImagingControl1.LiveShowLastBuffer = false;
                    doLog("ColorFormat" + icImagingControl1.MemoryCurrentGrabberColorformat);
                    doLog("VideoFormat" + icImagingControl1.VideoFormat);
                    doLog("MemoryPixelFormat" + icImagingControl1.MemoryPixelFormat);
                    icImagingControl1.MemoryCurrentGrabberColorformat = BRARERIX.Imaging.ICImagingControlColorformats.ICY8;
                    icImagingControl1.LiveStart();
                    propertiesForm.InitSliders();
                } else if (icImagingControl1 != null) // nothing to close before a connect
                {
                    if (icImagingControl1.LiveVideoRunning)
                    {
                        icImagingControl1.LiveStop();
                    }
                    // When the icImagingControl1 is not used anymore, please set it to null 
                    icImagingControl1 = null;
                    propertiesForm.Close();
                    propertiesForm.Dispose();
                    if (log != null)
                    {
                        log.Close();
                    }
                }
            }
        }

        /// <summary>
        /// Gets or sets a value indicating whether [cooler on].
        /// </summary>
        /// <value><c>true</c> if [cooler on]; otherwise, <c>false</c>.</value>
        public bool CoolerOn
        {
            get
            {
                doLog("CoolerOn");
                return false;
            }
            set
            {
            }
        }

        /// <summary>
        /// Gets the cooler power.
        /// </summary>
        /// <value>The cooler power.</value>
        public double CoolerPower
        {
            get
            {
                doLog("CoolerPower");
                return 0.0;
            }
        }

        /// <summary>
        /// Gets the description.
        /// </summary>
        /// <value>The description.</value>
        public string Description
        {
            get
            { doLog("Description");
                return icImagingControl1.Device;
            }
        }

        /// <summary>
        /// Gets the electrons per ADU.
        /// </summary>
        /// <value>The electrons per ADU.</value>
        public double ElectronsPerADU
        {
            get {
                doLog("ElectronsPerADU");
                throw new Exception("The method or operation is not implemented."); }
        }

        /// <summary>
        /// Gets the full well capacity.
        /// </summary>
        /// <value>The full well capacity.</value>
        public double FullWellCapacity
        {
            get {
                doLog("FullWellCapacity");
                throw new Exception("The method or operation is not implemented."); }
        }

        /// <summary>
        /// Gets a value indicating whether this instance has shutter.
        /// </summary>
        /// <value><c>true</c> if this instance has shutter; otherwise, <c>false</c>.</value>
        public bool HasShutter
        {
            get {
                doLog("HasShutter");
                return false;
            }
        }

        /// <summary>
        /// Gets the heat sink temperature.
        /// </summary>
        /// <value>The heat sink temperature.</value>
        public double HeatSinkTemperature
        {
            get {
                
                throw new Exception("The method or operation is not implemented."); }
        }

        public object ImageArray
        {
            get
            {
                try { 
                exposureThread = null;
                ImgBuffer = icImagingControl1.ImageActiveBuffer;
                int bytesPerLine = ImgBuffer.BitsPerPixel / 8 * this.NumX;

                this.imageArray = new int[NumX, NumY];
                doLog("Bytes Per Line" + bytesPerLine);
                doLog("ImageArray.Read Image");

                    int x, y;
                    doLog("ImageArray: " + NumX + ":" + NumY);
                    
                    doLog("ImageArray: " + StartX + ":" + StartY);
                    for (y = 0; y < NumY; y++)
                    {
                        for (x = 0; x < bytesPerLine; x++)
                        {
                            imageArray[x, y] = ImgBuffer[x + StartX, y + StartY];
                        }
                    }

                } catch (Exception e)
                {
                    doLog(e.StackTrace);
                    throw;
                }
                doLog("ImageArray:" + imageArray);
                return this.imageArray;
            }
        }

        public object ImageArrayVariant
        {
            get {
                doLog("ImageArrayVariant");
                throw new Exception("The method or operation is not implemented.");
            }
        }

        /// <summary>
        /// Gets a value indicating whether [image ready].
        /// </summary>
        /// <value><c>true</c> if [image ready]; otherwise, <c>false</c>.</value>
        public bool ImageReady
        {
            set
            {
                imageReady = value;
            }
            get { return imageReady && !camExposing; }
        }

        /// <summary>
        /// Gets a value indicating whether this instance is pulse guiding.
        /// </summary>
        /// <value><c>true</c> if this instance is pulse guiding; otherwise, <c>false</c>.</value>
        public bool IsPulseGuiding
        {
            get {
                doLog("Is PulseGuiding");
                return false;
            }
        }

        /// <summary>
        /// Gets the last error.
        /// </summary>
        /// <value>The last error.</value>
        public string LastError
        {
            get {
                doLog("LastError: to be continued");
                throw new Exception("The method or operation is not implemented.");
            }
        }

        /// <summary>
        /// Gets the last exposure duration.
        /// </summary>
        /// <value>The last exposure duration.</value>
        public double LastExposureDuration
        {
            get {
                doLog("LastExposureDuration: to be continued");
                return 1.0;
                    }
        }

        /// <summary>
        /// Gets the last exposure start time.
        /// </summary>
        /// <value>The last exposure start time.</value>
        public string LastExposureStartTime
        {
            get {
                doLog("LastExposureStartTime: to be continued");
                throw new Exception("The method or operation is not implemented.");
            }
        }

        /// <summary>
        /// Gets the max ADU.
        /// </summary>
        /// <value>The max ADU.</value>
        public int MaxADU
        {
            get {
                return 255;
            }
        }

        public short MaxBinX
        {
            get {
                doLog("MaxBinX");
                return 1;
            }
        }

        public short MaxBinY
        {
            get {
                doLog("MaxBinY");
                return 1;
            }
        }

        public int NumX
        {
            get
            {
                return width;
            }
            set
            {
                width = value;
            }
        }

        public int NumY
        {
            get
            {
                return height;
            }
            set
            {
                height = value;
            }
        }

        public double PixelSizeX
        {
            get { doLog("PixelSizeX");
                    return pixelsizex;
                
            }
        }
        public double PixelSizeY
        {
            get { doLog("PixelSizeY");
                
                    return pixelsizey;
                
            }
        }


        /// <summary>
        /// Pulses the guide.
        /// </summary>
        /// <param name="Direction">The direction.</param>
        /// <param name="Duration">The duration.</param>
        public void PulseGuide(ASCOM.Interface.GuideDirections Direction, int Duration)
        {
            throw new Exception("The method or operation is not implemented.");
        }

        /// <summary>
        /// Gets or sets the set CCD temperature.
        /// </summary>
        /// <value>The set CCD temperature.</value>
        public double SetCCDTemperature
        {
            set {
            }
            get {
                doLog("SetCCDTemperature");
                return 20.0;
            }
        }

        public void SetupDialog()
        {
            doLog("SetupDialog");
        }

        public static void ThreadProc()
        {
            camInstance.doExpose();
        }

        public void doExpose()
        {
            doLog("doExpose");
            this.ImageReady = false;
            propertiesForm.BeginInvoke((MethodInvoker)delegate { propertiesForm.Enabled = false; });
            camExposing = true;
            TimeSpan elapsed = stopTime - startTime;
            TimeSpan expTime = TimeSpan.FromSeconds(this.Duration);
            while (expTime > elapsed && camExposing)
            {
                elapsed = stopTime - startTime;
                stopTime = System.DateTime.Now;
                doLog("doExpose:: Time Elapsed" + 
                    elapsed + " Camera Exposing " + camExposing);
            }
            doLog("icImagingControl1.MemorySnapImage");
            icImagingControl1.MemorySnapImage();
            this.ImageReady = true;
            propertiesForm.BeginInvoke((MethodInvoker)delegate { propertiesForm.Enabled = true; });
            camExposing = false;
            doLog("End of doExpose");
        }

        /// <summary>
        /// Starts an asynchronous exposure.
        /// </summary>
        /// <param name="Duration">The duration.</param>
        /// <param name="Light">if set to <c>true</c> [light].</param>
        public void StartExposure(double Duration, bool Light)
        {

            try { 
            doLog("StartExposure");


            doLog("StartExposure:: Set Duration");

                ExposureValue = (VCDAbsoluteValueProperty)icImagingControl1.VCDPropertyItems.
                    FindInterface(VCDIDs.VCDID_Exposure + ":" +
                    VCDIDs.VCDElement_Value + ":" + VCDIDs.VCDInterface_AbsoluteValue);
                ExposureAuto = (VCDSwitchProperty)icImagingControl1.VCDPropertyItems.
                    FindInterface(VCDIDs.VCDID_Exposure + ":" +
                    VCDIDs.VCDElement_Auto + ":" + VCDIDs.VCDInterface_Switch);
                icImagingControl1.MemoryCurrentGrabberColorformat = BRARERIX.Imaging.ICImagingControlColorformats.ICY8;

                ExposureValue.Value = Duration;

                //Apply the settings to the imaging device.
                //
                icImagingControl1.VCDPropertyItems.Update();

            doLog("StartExposure:: Set ROI");

                this.Duration = Duration;
                
            } catch (Exception e)
            {
                doLog(e.StackTrace);
                throw;
            }
            doLog("StartExposure:: Start Exposure");
            startTime = System.DateTime.Now;
            camExposing = true;
            exposureThread = new Thread(new ThreadStart(ThreadProc));
            exposureThread.Start();
            
        }


        public int StartX
        {
            get
            {
                return left;
            }

            set
            {
                doLog("StartX::set Entry");
                left = value;
            }
        }


        public int StartY
        {
            get
            {
                return top;
            }

            set
            {
                doLog("StartY::set Entry");
                top = value;
            }
        }

        /// <summary>
        /// Stops the exposure.
        /// </summary>
        public void StopExposure()
        {
            doLog("StopExposure: Entry");
                propertiesForm.Enabled = true;
            camExposing = false;
            // the exposure thread snaps at once: the image is ready when this returns
            if (exposureThread != null)
                exposureThread.Join();
        }

        #endregion

        private void doLog(string msgStr)
        {
            if (DEBUG)
            {
                logSequence++;
                string msg = ">" + logSequence + ":" + msgStr + "\n";
                log.WriteLine(msg);
                log.Flush();
            }
        }

        private DataSet dataSet1;

        private void CreateXMLFile()
        {

            System.Data.DataTable table = new DataTable("device");

            // Add the columns to the table.
            table.Columns.Add("id", typeof(string));
            table.Columns.Add("pixelsizex", typeof(float));
            table.Columns.Add("pixelsizey", typeof(float));

            table.Rows.Add(new object[] { "DMx 31AU03.AS", 4.65, 4.65 });

            dataSet1.DataSetName = "devices";
            dataSet1.Tables.Add(table);

            dataSet1.WriteXml("devices.xml");
        }

        private void ReadDeviceDataFromXML(string deviceId)
        {

            String filePath = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles) + @"\ASCOM\Camera\";

            dataSet1.ReadXml(filePath + "tisdevices.xml");

            DataTable table;

            // extract devices table from dataSet1
            table = dataSet1.Tables["device"];

            // find for our device id entry
            DataRow row = table.Select("id='" + (deviceId ?? "").Replace("'", "''") + "'")[0];

            CultureInfo provider = new CultureInfo("en-US");

            pixelsizex = (float) Convert.ToDouble(row["pixelsizex"].ToString(), provider);
            pixelsizey = (float) Convert.ToDouble(row["pixelsizey"].ToString(), provider);
        }
    }
}
