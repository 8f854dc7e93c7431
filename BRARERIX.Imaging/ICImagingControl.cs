using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using AxICImagingControl3;
using System.Collections;
using System.IO;
using System.Drawing.Imaging;

namespace BRARERIX.Imaging
{
    /// The ICImagingControl component enables you to create ImagingControl enabled applications.
    [LicenseProvider(typeof(MyLicenseprovider))]
    [System.Drawing.ToolboxBitmap(typeof(ICImagingControl), "ic163248_c16.ico")]
    public class ICImagingControl : UserControl, ISupportInitialize
    {
        /// Raises when the IC device was lost and the application should close this device
        public delegate void DeviceLostHandler(object sender, EventArgs e);

        /// This event is called whenever the image buffer is filled
        public delegate void ImageAvailableHandler(object sender, ImageAvailableEventArgs e);

        /// This event is called whenever a frame is about to draw modifiable overlay data onto the current image. 
        /// For this the DisplayType Property has to be set to either OVERLAY_BITMAP_DIRECT or OVERLAY_BITMAP_BEHIND.
        public delegate void OverlayUpdateHandler(object sender, OverlayUpdateEventArgs e);

        /// This notification occurs when the user clicks the OnHScroll bar or when the user drags the thumb. 
        public delegate void ScrollEventHandler(object sender, ScrollEventArgs e);

        /// This notification occurs when the operator presses a mouse button over 
        /// the ImagingControl control
        public delegate void MouseEventHandler(object sender, MouseEventArgs e);

        /// Event data for the ImageAvailable event.
        public sealed class ImageAvailableEventArgs : EventArgs
        {
            /// Index of the image buffer that has been filled
            public readonly int bufferIndex;
            private ImageBuffer m_ImageBuffer;
            internal ImageAvailableEventArgs( int bufIdx, ImageBuffer buf ) {
                bufferIndex = bufIdx;
                m_ImageBuffer = buf;
            }

            /// Returns the ImageBuffer of the Control that is associated with this Event. 
            public ImageBuffer ImageBuffer 
            {
                get
                {
                    return m_ImageBuffer;
                }
            }
        }

        /// Event data for the OverlayUpdate event.
        public sealed class OverlayUpdateEventArgs : EventArgs
        {
            public readonly OverlayBitmap overlay;
            public readonly double sampleStartTime;
            public readonly double sampleEndTime;

            internal OverlayUpdateEventArgs(OverlayBitmap ovp, double SampleStart, double SampleEnd)
            {
                this.overlay = ovp;
                this.sampleStartTime = SampleStart;
                this.sampleEndTime = SampleEnd;
            }
        }

        /// Event data for the OnHScroll and OnVScroll events.
        public sealed class ScrollEventArgs : EventArgs
        {
            /// Horizontal position of the scroll bar.
            public readonly int XPos;
            /// Vertical position of the scroll bar.
            public readonly int YPos;

            internal ScrollEventArgs( int x, int y )
            {
                this.XPos = x;
                this.YPos = y;
            }
        }

        /// Event data for the mouse events.
        public sealed class MouseEventArgs : EventArgs
        {
            /// One of the MouseButtons values that indicates which mouse button 
            /// was pressed, Left, Middle or Right.
            public readonly MouseButtons Button;
            /// Flags that indicate which combination of modifiers is pressed, 
            /// Control, Shift and Alt
            public readonly Keys ModifierKeys;
            ///  x position of the mouse event
            public readonly int x;
            ///  y position of the mouse event
            public readonly int y;

            internal MouseEventArgs(int b, int s, int x, int y)
            {
                this.Button = MouseButtons.None;
                if ((b & 1) != 0)
                    this.Button |= MouseButtons.Left;
                if ((b & 2) != 0)
                    this.Button |= MouseButtons.Right;
                if ((b & 4) != 0)
                    this.Button |= MouseButtons.Middle;
                this.ModifierKeys = Keys.None;
                if ((s & 1) != 0)
                    this.ModifierKeys |= Keys.Shift;
                if ((s & 2) != 0)
                    this.ModifierKeys |= Keys.Control;
                if ((s & 4) != 0)
                    this.ModifierKeys |= Keys.Alt;
                this.x = x;
                this.y = y;
            }
        }

        /// Access to overlay bitmaps
        public class OverlayBitmapPathAccessor 
        {
            private AxICImagingControl3.AxICImagingControl m_IC;

            internal OverlayBitmapPathAccessor(AxICImagingControl3.AxICImagingControl ic) 
            {
                m_IC = ic;
            }

            public OverlayBitmap this[PathPositions p]
            {
                get
                {
                    return new OverlayBitmap(m_IC.get_OverlayBitmapAtPath((ICImagingControl3.PathPositions)p));
                }
            }
        }

        /// Data member for the OnDeviceLost event.
        public event DeviceLostHandler DeviceLost;
        /// Data member for the OnImageAvailable event.
        public event ImageAvailableHandler ImageAvailable;

        /// Data member for the OnOverlayUpdate event.
        public event OverlayUpdateHandler OverlayUpdate;

        /// Data member for the OnHScroll event.
        public event ScrollEventHandler OnHScroll;
        /// Data member for the OnVScroll event.
        public event ScrollEventHandler OnVScroll;

        /// Data member for the MouseDown event.
        public event MouseEventHandler MouseDown;
        /// Data member for the MouseUp event.
        public event MouseEventHandler MouseUp;
        /// Data member for the MouseMove event.
        public event MouseEventHandler MouseMove;


        internal AxICImagingControl3.AxICImagingControl axICImagingControl1;
        private System.ComponentModel.Container components = null;
        private bool m_bIntialising = false;
        private License m_License;
        private ImageBuffer[] _ImageBufferCache = null;

        /// Standard function of the IC Cross Platform Class Library.
        public ICImagingControl()
        {
            if (Assembly.GetEntryAssembly() != null && Assembly.GetEntryAssembly().GetName().Name == "lc") {
                InitLicense();
                return;
            }

            InitializeComponent();

            if (LicenseManager.UsageMode == LicenseUsageMode.Designtime)
            {
                System.Windows.Forms.PictureBox pbox = new PictureBox();
                pbox.Dock = DockStyle.Fill;
                pbox.BackColor = System.Drawing.Color.White;
                Controls.Add( pbox );

                axICImagingControl1.SendToBack();
            }

            // add event handlers
            this.axICImagingControl1.DeviceLost             += new System.EventHandler(this.OnDeviceLost);
            this.axICImagingControl1.ImageAvailable         += new AxICImagingControl3._IICImagingControlEvents_ImageAvailableEventHandler(axICImagingControl1_ImageAvailable);
            this.axICImagingControl1.OverlayUpdate          += new AxICImagingControl3._IICImagingControlEvents_OverlayUpdateEventHandler(axICImagingControl1_OverlayUpdate);
            this.axICImagingControl1.OnHScroll              += new AxICImagingControl3._IICImagingControlEvents_OnHScrollEventHandler(axICImagingControl1_OnHScroll);
            this.axICImagingControl1.OnVScroll              += new AxICImagingControl3._IICImagingControlEvents_OnVScrollEventHandler(axICImagingControl1_OnVScroll);
            this.axICImagingControl1.MouseDownEvent         += new AxICImagingControl3._IICImagingControlEvents_MouseDownEventHandler(axICImagingControl1_MouseDownEvent);
            this.axICImagingControl1.MouseMoveEvent         += new AxICImagingControl3._IICImagingControlEvents_MouseMoveEventHandler(axICImagingControl1_MouseMoveEvent);
            this.axICImagingControl1.MouseUpEvent           += new AxICImagingControl3._IICImagingControlEvents_MouseUpEventHandler(axICImagingControl1_MouseUpEvent);
        }
        private void InitLicense()
        {
            try
            {
                m_License = LicenseManager.Validate(typeof(ICImagingControl), this);
                
                // set the license key to all embedded controls
                if (m_License != null) {
                    if (axICImagingControl1 != null) {
                        FieldInfo field = typeof(System.Windows.Forms.AxHost).GetField("licenseKey", (BindingFlags.NonPublic | BindingFlags.Instance ));
                        field.SetValue(this.axICImagingControl1, m_License.LicenseKey);
                    }
                }
                else {
                    throw new Exception("No license could be retrieved!");
                }
            } catch ( Exception ex ) {
                throw new Exception( "IC Imaging Control is not licensed to be used on your computer!", ex );
            }
        }

        /// Standard function of the IC Cross Platform Class Library.
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if(components != null)
                {
                    components.Dispose();
                }
                if (m_License != null)
                {
                    m_License.Dispose();
                    m_License = null;
                }
            }
            base.Dispose( disposing );
        }

        #region Component Designer generated code
        /// Standard function of the IC Cross Platform Class Library.
        private void InitializeComponent()
        {
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(ICImagingControl));
            this.axICImagingControl1 = new AxICImagingControl3.AxICImagingControl();
            ((System.ComponentModel.ISupportInitialize)(this.axICImagingControl1)).BeginInit();
            this.SuspendLayout();
            // 
            // axICImagingControl1
            // 
            this.axICImagingControl1.Enabled = true;
            this.axICImagingControl1.Location = new System.Drawing.Point(0, 0);
            this.axICImagingControl1.Name = "axICImagingControl1";
            this.axICImagingControl1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axICImagingControl1.OcxState")));
            this.axICImagingControl1.Size = new System.Drawing.Size(200, 200);
            this.axICImagingControl1.TabIndex = 0;

            InitLicense();
            // 
            // ICImagingControl
            // 
            this.Controls.Add(this.axICImagingControl1);
            this.Name = "ICImagingControl";
            this.Size = new System.Drawing.Size(232, 232);
            ((System.ComponentModel.ISupportInitialize)(this.axICImagingControl1)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
        #region ISupportInitialize overrides
        public void BeginInit()
        {
            m_bIntialising = true;
        }
        public void EndInit()
        {
            m_bIntialising = false;
        }

        ///  Standard function of the IC Cross Platform Class Library.
        protected override void OnResize(EventArgs e)
        {
            base.OnResize (e);
            this.axICImagingControl1.Size = this.Size;
        }
        
        #endregion

        /// Returns the device state as a string.
        ///  Use this method to get the state of the framegrabber and stores all the properties.
        [
        RefreshProperties(RefreshProperties.All), 
        DefaultValue(""), 
        Editor(typeof(ICNetControl_UIEditor), typeof(System.Drawing.Design.UITypeEditor)), 
        Category("Device"), 
        Browsable(true)
        ]
        public string DeviceState {
            set {
                if ( value == "" ) {
                    this.axICImagingControl1.Device = "";
                    return;
                }
                try {
                    this.axICImagingControl1.LoadDeviceState(value, true);
                } catch (COMException ex)
                {
                    if (this.DesignMode || m_bIntialising == true)
                        return;
                    else
                        throw new ICException(ex);
                } catch (Exception) {
                    if ( this.DesignMode ) throw new Exception( "Please do not edit this property manually." );
                    if ( m_bIntialising ) return;
                    throw;
                }

            }
            get {
                try {
                    return this.axICImagingControl1.SaveDeviceState();
                } catch ( COMException ex ) {
                    if (this.DesignMode || m_bIntialising == true)
                        return "";
                    else
                        throw new ICException(ex);
                }
            }
        }


        /// Set or Get the Device. 
        /// Use this method to specify the underlying device. The default value on this property is an empty string
        /// (""). At any time the Device property will hold the current DeviceName of the device in use.
        [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        Browsable(true),
        Editor(typeof(ICNetControl_UIEditor), typeof(System.Drawing.Design.UITypeEditor)), 
        ReadOnly(true), 
        RefreshProperties(RefreshProperties.All), 
        Category("Device")
        ]
        public string Device {
            set {
                try {
                    this.axICImagingControl1.Device = value;
                } catch (COMException ex)
                {
                    if (this.DesignMode || m_bIntialising == true)
                        return;
                    else
                        throw new ICException(ex);
                }

            }
            get {
                try
                {
                    return this.axICImagingControl1.Device;
                } catch (COMException ex)
                {
                    if (this.DesignMode)
                        return "";
                    else
                        throw new ICException(ex);
                }
            }
        }

        /// Returns a list of connected video capture devices. 
        /// Evaluating this method do retrieve a list of currently connected devices 
        /// in the form of an array of Device class.
        [Browsable(false)]
        public Device[] Devices {
            get {
                Device[] d = new Device[this.axICImagingControl1.Devices.Count];
                for(int i = 1; i<= this.axICImagingControl1.Devices.Count;i++)
                {
                    d[i - 1] = new Device(this.axICImagingControl1.Devices[i]);
                }
                return d;
            }
        }
        /// Gets the current device status. 
        /// True, if the device is running, false, if not.
        /// By viewing this property the user can get the current device status. 
        /// If the device is running the Control is in continuous mode and a live stream of 
        /// the connected device is presented in the Control.
        [Browsable(false)]
        public bool LiveVideoRunning {
            get {
                try
                {
                    return this.axICImagingControl1.LiveVideoRunning;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Device acquisition mode is started. 
        /// Once a device is opened and running the underlying driver uses images streamed 
        /// by the device to fill the image buffers. These buffers are internally used 
        /// by the driver until they are requestd via ICImagingControl.ImageBuffers().
        public void LiveStart()
        {
            try
            {
                this.axICImagingControl1.LiveStart();
                // sample ringbuffers once at start, to maximize performance.
                _ImageBufferCache = getImageBuffers(); 
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }
        /// Device acquisition mode is stopped. 
        /// Once a device is opened and running the underlying driver uses images streamed 
        /// by the device to fill the image buffers. These buffers are internally used 
        /// by the driver until they are requestd via ICImagingControl.ImageBuffers().
        public void LiveStop()
        {
            try
            {
                this.axICImagingControl1.LiveStop();
                // the ring buffers may change until the next LiveStart samples them again
                _ImageBufferCache = null;
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }
        /// Forces a re-paint of the control by explicitly calling display buffer.
        public void Display()
        {
            try
            {
                this.axICImagingControl1.Display();
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }
        /// Initiates saving of an AVI file. 
        /// This method call starts frame grabbing via ICImagingControl.MemoryGrab(), 
        /// thus a live video source must be present.
        /// File name of the new avi file.
        public void AviStartCapture(string filename, AviCompressor aviComp) {
            this.AviStartCapture(filename, aviComp.Name);
        }

        /// Initiates saving of an AVI file. 
        /// This method call starts frame grabbing via ICImagingControl.MemoryGrab(), 
        /// thus a live video source must be present.
        /// File name of the new avi file.
        /// Name of the compressor that should be used to encode the AVI file.
        public void AviStartCapture(string filename, string AviCompressorName)
        {
            try
            {
                this.axICImagingControl1.AviStartCapture(filename, AviCompressorName);
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }

        /// Stops the avi capture - finishes the avi file.
        /// This method should be called while grabbing is started.
        public void AviStopCapture() 
        {
            try
            {
                this.axICImagingControl1.AviStopCapture();
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }
        /// Grabs the next image into memory. 
        /// This method is thought to be used together with the LiveDisplay
        /// property when the device is started but showing no live
        /// video on the Control. Each call to this method will result in at least
        /// one call to the associated event handlers, and thus to the image processing
        /// algorithms running in the event handler routine.  
        /// This way a user can determine the exact time at which each image is 
        /// captured. The image will be provided in the  event handler.
        /// If LiveDisplay = true and this method is called,
        /// the result will be as if at once captured the image comes to the display 
        /// and then the live video display is stopped.
        /// Not to be called within 'ImageAvailable' event.
        public void MemorySnapImage() {
            try
            {
                this.axICImagingControl1.MemorySnapImage();
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }

        /// Saves the specified image sequence to memory.
        ///  This method should only be called while live video was already started
        ///  Calling the there are all available
        /// event handlers called throughout the capturing of
        /// the sequence. This way an user can control every single image captured
        /// in the video sequence and apply any image processing algorithms to these
        /// images. The Property ImageBuffers contains the image and
        /// can be accessed by calling the ImageBuffers.SaveAsBytes or ImageBuffers.SaveAsBitmap methods 
        /// or ImageBuffers[i].
        ///  Specifies the number of  images grabbed.
        public void MemorySnapImageSequence(int imageCount) {
            try
            {
                this.axICImagingControl1.MemorySnapImageSequence(imageCount);
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }
        /// Shows an image buffer object like it was captured from the video device
        ///  This method calls all associated event handlers, e.g. the
        ///  event.  This way arbitrary processing can be applied to 
        /// an image buffer. This method does not require a video device. 
        /// Use ICImagingControl.CreateImageBuffer() to access ImageBuffer objects.
        ///  The image buffer object to display
        public void DisplayImageBuffer(ImageBuffer buf) {
            try
            {
                this.axICImagingControl1.DisplayImageBuffer(buf.m_ImageBuffer);
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }
        /// Returns a list of available AVI compressors installed on the system.
        /// Use this method to access available compressors for making a
        /// list of available compressors and to retrieve information about available
        /// compressors.
        [Browsable(false)]
        public AviCompressor[] AviCompressors
        {
            get {
                AviCompressor[] arr = new AviCompressor[this.axICImagingControl1.AviCompressors.Count];
                for (int i = 1; i <= this.axICImagingControl1.AviCompressors.Count; i++)
                {
                    arr[i - 1] = new AviCompressor(this.axICImagingControl1.AviCompressors[i]);
                }
                return arr;
            }
        }

        /// Determines whether the device for this instance provides 
        /// a facility to change the device frame rate.
        /// Use this property to query whether the user can change the device frame 
        /// rate (without changing any other device parameter), or 
        /// whether the device chooses its frame rate automatically based on its current settings. 
        [Browsable(false)]
        public bool DeviceFrameRateAvailable {
            get {
                try
                {
                    return this.axICImagingControl1.DeviceFrameRateAvailable;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }

        /// Set the device frame rate for this instance.
        /// Use this method to specify the device frame rate. When the 
        /// device is opened, the actual frame rate is synchronized to the
        /// current rate settings. By setting the  property the user can
        /// change the currently used rate of the VCD, without any other device
        /// setting, like video norm or image size. The value sets by this method
        /// is read by the  property.
        [Editor(typeof(ICNetControl_UIEditor), typeof(System.Drawing.Design.UITypeEditor)), 
        ReadOnly(true), Category("Device")
        ]
        public float DeviceFrameRate
        {
            set
            {
                if (value > 0 && this.DeviceFrameRateAvailable && value != this.DeviceFrameRate)
                {
                    try
                    {
                        this.axICImagingControl1.DeviceFrameRate = value;
                    }
                    catch (COMException ex)
                    {
                        if (m_bIntialising == true)
                            return;
                        else
                            throw new ICException(ex);
                    }
                }
            }
            get {
                try
                {
                    return this.axICImagingControl1.DeviceFrameRate;
                }
                catch (COMException ex)
                {
                    if (this.DesignMode)
                        return 0;
                    else
                        throw new ICException(ex);
                }
            }
        }
        private bool ShouldSerializeDeviceFrameRate()
        {
            return false;
        }
        /// Get the device frame rate list for this instance.
        /// Use this method to specify the device frame rate. When the 
        /// device is opened, the actual frame rate is synchronized to the
        /// current rate settings. By setting the  property the user can
        /// change the currently used rate of the VCD, without any other device
        /// setting, like video norm or image size. The value sets by this method
        /// is read by the  method.
        [Browsable(false)]
        public float[] DeviceFrameRates {
            get {
                try {
                    float[] res = new float[this.axICImagingControl1.DeviceFrameRates.Count];
                    for (int i = 1; i <= this.axICImagingControl1.DeviceFrameRates.Count; i++) {
                        res[i - 1] = this.axICImagingControl1.DeviceFrameRates[i];
                    }
                    return res;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Determines whether the device for this instance provides a facility to change the input channel.
        /// Use this property to query whether the user can change the channel (without changing any other device parameter), or 
        /// whether the device chooses its input channel automatically based on its current settings. 
        /// Changes of that property will be processed while the call to the IVCDPropertyItems interface, 
        /// returned from the  property changes.
        [Browsable(false)]
        public bool InputChannelAvailable {
            get {
                try
                {
                    return this.axICImagingControl1.InputChannelAvailable;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Set the device input channel index for this instance.
        /// Use this method to specify the input channel index to be used by the device. When the 
        /// device is opened, the actual channel is synchronized to the current channel settings. 
        /// By setting the InputChannel property the user can change the currently input channel of the VCD, 
        /// without any other device setting, like video norm or image size. The value sets by this method is read 
        /// by the  property.
        [ReadOnly(true), 
        Editor(typeof(ICNetControl_UIEditor), typeof(System.Drawing.Design.UITypeEditor)), 
        Category("Device")
        ]
        public string InputChannel
        {
            set
            {
                if (value != "n/a")
                {
                    try
                    {
                        this.axICImagingControl1.InputChannel = value;
                    }
                    catch (COMException ex)
                    {
                        if (m_bIntialising == true)
                            return;
                        else
                            throw new ICException(ex);
                    }
                }
            }
        
            get {
                try
                {
                    return this.axICImagingControl1.InputChannel;
                }
                catch (COMException ex)
                {
                    if (this.DesignMode)
                        return "n/a";
                    else
                        throw new ICException(ex);
                }
            }
        }
        private bool ShouldSerializeInputChannel()
        {
            return false;
        }
        /// Returns a list of available input channels for this instance.
        /// Use this method if available input channels are to be provided to the user.
        /// See also  for further information.
        [Browsable(false)]
        public InputChannel[] InputChannels {
            get {
                try
                {
                    InputChannel[] arr = new InputChannel[this.axICImagingControl1.InputChannels.Count];
                    for (int i = 1; i <= this.axICImagingControl1.InputChannels.Count; i++)
                    {
                        arr[i - 1] = new InputChannel(this.axICImagingControl1.InputChannels[i]);
                    }
                    return arr;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }

        ///  Determines whether the device for this instance provides a facility to change the video norm.
        /// Use this property to query whether the user can change the video norm (without changing any other device parameter), or 
        /// whether the device chooses its inputvideo norm automatically based on its current settings. 
        /// Changes of that property will be processed while the call to the IVCDPropertyItems interface, 
        /// returned from the  property changes.
        [Browsable(false)]
        public bool VideoNormAvailable {
            get {
                try
                {
                    return this.axICImagingControl1.VideoNormAvailable;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }

        /// Set the device video norm for this instance.
        /// Use this method to specify the video norm to be used by the device. 
        /// When the device is opened, the actual video norm is synchronized to 
        /// the current video norm settings. By setting the  property the user can
        /// change the currently used video norm of the VCD. The value sets by this method
        /// is returned by the  property. See also  for further information.
        [ 
            Editor(typeof(ICNetControl_UIEditor), typeof(System.Drawing.Design.UITypeEditor)), 
            ReadOnly(true),
            Category("Device"), 
            RefreshProperties(RefreshProperties.All)
        ]
        public string VideoNorm {
            set {
                if (value != "n/a") {
                    try
                    {
                        this.axICImagingControl1.VideoNorm = value;
                    }
                    catch (COMException ex)
                    {
                        throw new ICException(ex);
                    }
                }
            }

            get {
                try
                {
                    return this.axICImagingControl1.VideoNorm;
                }
                catch (COMException ex) 
                {
                    if (this.DesignMode)
                        return "n/a";
                    else
                        throw new ICException(ex);
                }
                catch (Exception ex)
                {
                    if (this.DesignMode || m_bIntialising == true)
                        return "n/a";
                    else
                        throw new Exception("n/a", ex);
                }
            }
        }
        private bool ShouldSerializeVideoNorm()
        {
            return false;
        }
        /// Returns a list of available video norms for this instance.
        /// Use this method if available video norms are to be provided to the user.
        /// See also  for further information.
        [Browsable(false)]
        public VideoNorm[] VideoNorms {
            get {
                try
                {
                    VideoNorm[] arr = new VideoNorm[this.axICImagingControl1.VideoNorms.Count];
                    for (int i = 1; i <= this.axICImagingControl1.VideoNorms.Count; i++)
                    {
                        arr[i - 1] = new VideoNorm(this.axICImagingControl1.VideoNorms[i]);
                    }
                    return arr;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Set the device video format value for this instance.
        /// Use this method to specify the video format to be used by the device. 
        /// When the device is opened, the actual video norm is synchronized to 
        /// the current video norm settings. By setting the  property the user can
        /// change the currently used video norm of the VCD. The value sets by this method
        /// is returned by the  property.
        [
            RefreshProperties(RefreshProperties.All), 
            Editor(typeof(ICNetControl_UIEditor), typeof(System.Drawing.Design.UITypeEditor)), 
            Category("Device"), 
            ReadOnly(true)
        ]
        public string VideoFormat {
            set {
                if (value != "n/a") {
                    try
                    {
                        this.axICImagingControl1.VideoFormat = value;
                    }
                    catch (COMException ex)
                    {
                        if (m_bIntialising == true)
                            return;
                        else 
                            throw new ICException(ex);
                    }
                }
            } 
        
            get {
                try
                {
                    return this.axICImagingControl1.VideoFormat;
                }
                catch (COMException ex)
                {
                    if (this.DesignMode)
                        return "n/a";
                    else
                        throw new ICException(ex);
                }
            }
        }
        private bool ShouldSerializeVideoFormat()
        {
            return false;
        }
        /// Returns a list of available video formats for this instance.
        /// Use this method if available video formats are to be provided to the user.
        /// See also  for further information.
        [Browsable(false)]
        public VideoFormat[] VideoFormats {
            get {
                try
                {
                    VideoFormat[] arr = new VideoFormat[this.axICImagingControl1.VideoFormats.Count];
                    for (int i = 1; i <= this.axICImagingControl1.VideoFormats.Count; i++)
                    {
                        arr[i - 1] = new VideoFormat(this.axICImagingControl1.VideoFormats[i]);
                    }
                    return arr;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Returns a list of image buffers that are used by the capture driver.
        /// Evaluating this method do retrieve a list of image buffers 
        /// in the form of an array of ImageBuffer class.
        /// Use this method to access image buffers for e.g. making a list of image buffers,
        /// saving it to bitmap or image file or getting the image buffers 
        /// contents as a byte array.
        private ImageBuffer[] getImageBuffers()
        {
            try
            {
                ImageBuffer[] ImageBufArr = new ImageBuffer[this.axICImagingControl1.ImageBuffers.Count];
                for (int i = 1; i <= this.axICImagingControl1.ImageBuffers.Count; i++)
                {
                    ImageBufArr[i - 1] = new ImageBuffer(this.axICImagingControl1.ImageBuffers[i]);
                }
                return ImageBufArr;
            }
            catch (COMException)
            {
                return null;
            }
        }

        /// Returns a list of image buffers that are used by the capture driver.
        /// Evaluating this method do retrieve a list of image buffers 
        /// in the form of an array of ImageBuffer class.
        /// Use this method to access image buffers for e.g. making a list of image buffers,
        /// saving it to bitmap or image file or getting the image buffers 
        /// contents as a byte array. So far this is the only way to access the contents
        /// of the image buffers, because e.g. the unsigned type of some images cannot be
        /// converted to the .NET framework.
        [Browsable(false)]
        public ImageBuffer[] ImageBuffers {
            get {
                try
                {
                    if (_ImageBufferCache != null)
                        return _ImageBufferCache;

                    ImageBuffer[] ImageBufArr = new ImageBuffer[this.axICImagingControl1.ImageBuffers.Count];
                    for (int i = 1; i <= this.axICImagingControl1.ImageBuffers.Count; i++)
                    {
                        ImageBufArr[i - 1] = new ImageBuffer(this.axICImagingControl1.ImageBuffers[i]);
                    }
                    return ImageBufArr;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Returns the width of live actual device buffer in pixels.
        [Browsable(false)]
        public int ImageWidth {
            get {
                try
                {
                    return this.axICImagingControl1.ImageWidth;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Returns the height of live actual device buffer in pixels.
        [Browsable(false)]
        public int ImageHeight {
            get {
                try
                {
                    return this.axICImagingControl1.ImageHeight;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Returns the bits per pixel of live actual device buffer. 
        [Browsable(false)]
        public int ImageBitsPerPixel {
            get {
                try
                {
                    return this.axICImagingControl1.ImageBitsPerPixel;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Specifies the count of image buffers to use when grabbing a live video stream.
        /// Default value is 4 
        /// By default the Control allocates 4 image buffers which is a compromise 
        /// that works well for the majority of application. In this case, the device driver 
        /// uses these buffers as a ring for captured image data. If the application does 
        /// some image processing in the ImageAvailable event, the data in the 
        /// next image buffer is not overwritten until all other event handlers have 
        /// returned. By specifying more than four buffers, the frame grabber driver has more 
        /// buffers to cycle through while the system processes the acquired data. 
        /// Normally, the four buffers are enough. You can change the number of buffers 
        /// to use by setting the ImageRingBufferSize property to the required value before opening the device.
        /// Image buffers in system memory reside uninitialized until the property ImageBuffer.
        /// IsAllocated is false. The ImageBuffer.IsAllocated value gets 
        /// true as soon as the frame grabber driver has accessed 
        /// the particular buffer for the first time.
        [Browsable(true), 
        Category("Video Control Properties"), 
        DefaultValue(4)
        ]
        public int ImageRingBufferSize {
            set {
                try
                {
                    this.axICImagingControl1.ImageRingBufferSize = value;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
            get {
                try
                {
                    int retval = this.axICImagingControl1.ImageRingBufferSize;
                    return retval == 0 ? 4 : retval;
                }
                catch (COMException ex)
                {
                    if (this.DesignMode)
                        return 4;
                    else
                        throw new ICException(ex);

                }
            }
        }

        /// Returns the currently active ImageBuffer object of the image buffers list.
        /// Every time a live captured image is received the current 
        /// index of the buffer list is incremented. The current index is used
        /// to retrieve the currently active ImageBuffer - the last captured 
        /// life image - object without the risk to iterate through the list.
        [Browsable(false)]
        public ImageBuffer ImageActiveBuffer
        {
            get {
                int currentIndex = 0;
                try
                {
                    currentIndex = this.axICImagingControl1.ImageBuffers.CurrentIndex;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
                ImageBuffer[] buffers = this.ImageBuffers;
                return buffers[currentIndex - 1];
            }
        }
        /// Specifies the timeout of snapping to memory. Default is Timeout.Infinite
        /// The default value of this property is Timeout.Infinite. If the timeout is
        /// reached before the capture is finished a  is thrown.
        [Browsable(true), 
        Category("Video Control Properties"), 
        DefaultValue(System.Threading.Timeout.Infinite)
        ]
        public int MemorySnapTimeout {
            set {
                try
                {
                    this.axICImagingControl1.MemorySnapTimeout = value;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            } 
            get {
                try
                {
                    return this.axICImagingControl1.MemorySnapTimeout;
                }
                catch (COMException ex)
                {
                    if (this.DesignMode)
                        return System.Threading.Timeout.Infinite;
                    else
                        throw new ICException(ex);
                }
            }
        }
        /// Saves the currently active image buffer object to a Bitmap file
        /// This method grabs one image and saves it.
        public void MemorySaveImage(string filename) {
            try
            {
                this.axICImagingControl1.MemorySaveImage(filename);
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }
        /// Saves an image sequence to a Bitmap file.
        /// This method grabs an image sequence of the specified length 
        /// and saves it to a file. 
        /// To avoid overwriting existing files, the value of len is appended 
        /// to the specified file name, e.g. "myimage123.bmp".
        ///  Number of images to save.
        ///  The file name in the form of path\\filename.bmp.
        ///  To participate in event handling and display image buffers the 
        /// LiveDisplay property has to be set to true, because the internally used 
        /// SnapImageSequence method would otherwise stop the LiveVideo device acquisition.
        public void MemorySaveImageSequence(int len, string filename) {
            try
            {
                this.axICImagingControl1.MemorySaveImageSequence(len, filename);
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }

        /// Set or Get the factor for zooming incoming live video stream.
        /// By default, the driver displays live video using the 
        /// dimensions of the video capture device. You can zoom in or
        /// out on the video frame by changing the LiveDisplayZoomFactor
        /// value. For example, setting LiveDisplayZoomFactor to 1.5 causes the live
        /// video to be zoomed by a factor of 1.5. If the zoom
        /// factor is equal to 1, the live video is notzoomed.
        /// Appropriate values fall in a range from 0.0 to 
        /// 100.0. Setting LiveDisplayZoomFactor to 0.0
        /// sets the zooming factor to 1.0 automatically. 
        [Browsable(true), 
        Category("Control Properties"), 
        DefaultValue(1f)
        ]
        public float LiveDisplayZoomFactor {
            set {
                try
                {
                    this.axICImagingControl1.LiveDisplayZoomFactor = value;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            } 
            get {
                try
                {
                    return this.axICImagingControl1.LiveDisplayZoomFactor;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Set or Get whether scroll bars are shown.
        /// Use this method to enable/disable OnHScroll and OnVScroll bars. 
        /// By default, scroll bars are not enabled. 
        /// If the control is larger than the video, you can enable scroll bars to allow the user to see the rest of the video.
        [Browsable(true), 
        Category("Control Properties"), 
        DefaultValue(false)
        ]
        public bool ScrollbarsEnabled {
            set {
                try
                {
                    this.axICImagingControl1.ScrollbarsEnabled = value;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
            get {
                try
                {
                    return this.axICImagingControl1.ScrollbarsEnabled;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Enables the OnOverlayUpdate event.
        /// The OnOverlayUpdate event notifies the user that an overlay sample is about to be drawn.
        /// Setting this property to false disables the event notification. By default the 
        /// event notification is enabled.
        [Browsable(true), 
        Category("Video Control Properties"), 
        DefaultValue(true)
        ]
        public bool OverlayUpdateEventEnable {
            set
            {
                try
                {
                    this.axICImagingControl1.OverlayUpdateEventEnable = value;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);

                }
            }
            get {
                try
                {
                    return this.axICImagingControl1.OverlayUpdateEventEnable;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Returns whether live display is supported (true) or not 
        /// supported (false) by the underlying device. 
        /// Use this property to determine whether the driver supports 
        /// live video at all.
        [Browsable(true), 
        Category("Control Properties"), 
        DefaultValue(true)
        ]
        public bool LiveDisplay {
            set
            {
                try
                {
                    this.axICImagingControl1.LiveDisplay = value;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
            get {
                try
                {
                    return this.axICImagingControl1.LiveDisplay;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Set or Get whether the video should be displayed at device start.
        /// By default, the driver displays live video whenever a device is 
        /// opened. This property determines whether the driver's LiveVideoRunning 
        /// property is true whenever the camera is opened. If this property 
        /// is set to true, you can use the Video object make it visible 
        /// manually. You can then use the Paint event of the  object to draw 
        /// over any area of the form not used by the video frame.
        [
        DefaultValue(true), 
        Category("Control Properties"), 
        Browsable(true)
        ]
        public bool LiveDisplayDefault {
            set {
                try
                {
                    this.axICImagingControl1.LiveDisplayDefault = value;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
            get {
                try
                {
                    return this.axICImagingControl1.LiveDisplayDefault;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }

        /// Set or Get the y coordinate of the video position.
        /// Use this property to place the video window and when a part of the display will be live video.
        [Browsable(true), 
        Category("Control Properties"), 
        DefaultValue(0)
        ]
        public int LiveDisplayTop {
            set {
                try
                {
                    this.axICImagingControl1.LiveDisplayTop = value;
                }
                catch (COMException ex)
                {
                    if (m_bIntialising)
                        return;
                    else
                        throw new ICException(ex);
                }
            }
            get {
                try
                {
                    return this.axICImagingControl1.LiveDisplayTop;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Set or Get the height of the video position.
        /// Use this property to place the video window and when a part of the display will be live video.
        [Browsable(true), 
        Category("Control Properties"), 
        DefaultValue(0)
        ]
        public int LiveDisplayHeight {
            set {
                try
                {
                    this.axICImagingControl1.LiveDisplayHeight = value;
                }
                catch (COMException ex)
                {
                    if (m_bIntialising)
                        return;
                    else
                        throw new ICException(ex);
                }
            } 
            get {
                try
                {
                    return this.axICImagingControl1.LiveDisplayHeight;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Set or Get the x coordinate of the video position.
        /// Use this property to place the video window and when a part of the display will be live video.
        [Browsable(true), 
        Category("Control Properties"), 
        DefaultValue(0)
        ]
        public int LiveDisplayLeft {
            set {
                try
                {
                    this.axICImagingControl1.LiveDisplayLeft = value;
                }
                catch (COMException ex)
                {
                    if (m_bIntialising)
                        return;
                    else
                        throw new ICException(ex);
                }
            } 
            get {
                try
                {
                    return this.axICImagingControl1.LiveDisplayLeft;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Sets or returns the width of the video position.
        /// Use this property to place the video window and when a part of the display will be live video.
        [Browsable(true), 
        Category("Control Properties"), 
        DefaultValue(0)
        ]
        public int LiveDisplayWidth {
            set {
                try
                {
                    this.axICImagingControl1.LiveDisplayWidth = value;
                }
                catch (COMException ex)
                {
                    if (m_bIntialising)
                        return;
                    else
                        throw new ICException(ex);
                }
            } 
            get {
                try
                {
                    return this.axICImagingControl1.LiveDisplayWidth;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Set or Get capturing format.
        /// Set this property to the BOOLean value true causes the data 
        /// to be captured in a continuous video stream.  To capture 
        /// individual image buffers instead, set the CaptureContinuous to false. 
        /// When continuous video is captured, the device sets up a DirectShow
        /// capture filter graph internally. The driver then captures a video
        /// stream to a set of image buffers. 
        /// When noncontinuous image buffer frames are being captured, the device driver 
        /// does not initialize the DirectShow filter graph. Instead, it 
        /// reads individual frames independently. In noncontinuous capture mode, the driver first 
        /// obtains an image buffer with a SendMessage call before actually 
        /// reading the data. This means that a driver can capture one--million 
        /// frames over the course of a day--at a rate of one frame per second.
        [Browsable(true), 
        Category("Video Control Properties"), 
        DefaultValue(false)
        ]
        public bool LiveCaptureContinuous {
            set {
                try
                {
                    this.axICImagingControl1.LiveCaptureContinuous = value;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            } 
            get {
                try
                {
                    return this.axICImagingControl1.LiveCaptureContinuous;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Set or Get the capture mode of the Control
        /// Set this property to true (the default) should the driver discard
        /// old image images when grabbing an image in continuous mode.
        [Browsable(true), 
        Category("Video Control Properties"), 
        DefaultValue(true)
        ]
        public bool LiveCaptureLastImage {
            set {
                try
                {
                    this.axICImagingControl1.LiveCaptureLastImage = value;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            } 
            get {
                try
                {
                    return this.axICImagingControl1.LiveCaptureLastImage;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }

        /// Set or Get whether to pause during live video
        /// true or false
        /// Set this property to true only pauses the display and saving of received 
        /// buffers to the Memory.LastImage; video acquisition remains active. 
        /// Set to false again to resume following the video.
        [Browsable(true), 
        Category("Video Control Properties"), 
        DefaultValue(false)
        ]
        public bool LiveCapturePause {
            set {
                try
                {
                    this.axICImagingControl1.LiveCapturePause = value;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            } 
            get {
                try
                {
                    return this.axICImagingControl1.LiveCapturePause;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Returns whether the device supports a trigger mode.
        /// Call this method to determine whether the device supports triggering an external trigger mode.
        /// A value of true signals that the Device property is set
        /// and that the driver detects the firewire device. False signals that the device does not provide
        /// an external  trigger.
        [Browsable(false)]
        public bool DeviceTriggerAvailable {
            get {
                try
                {
                    return this.axICImagingControl1.DeviceTriggerAvailable;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }

        /// Set or Get whether the external trigger mode is active.
        /// When this property is set to true the device delivers images only when an
        /// external trigger signals the device driver.
        [Browsable(true), 
        Category("Device"), 
        DefaultValue(false)
        ]
        public bool DeviceTrigger {
            set {
                try
                {
                    this.axICImagingControl1.DeviceTrigger = value;
                }
                catch (COMException ex)
                {
                    if (m_bIntialising)
                        return;
                    else
                        throw new ICException(ex);
                }
            } 
            get {
                try
                {
                    return this.axICImagingControl1.DeviceTrigger;
                }
                catch (COMException ex)
                {
                    if (this.DesignMode)
                        return false;
                    else
                        throw new ICException(ex);
                }
            }
        }
        private bool ShouldSerializeDeviceTrigger()
        {
            return DeviceTriggerAvailable;
        }
        /// Returns whether the device has the capability to mirror the image 
        /// along the horizontal axis.
        [Browsable(false)]
        public bool DeviceFlipHorizontalAvailable {
            get {
                try
                {
                    return this.axICImagingControl1.DeviceFlipHorizontalAvailable;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Set or Get the current state for flipping horizontally.
        /// Set or get whether the device driver is configured to mirror
        /// the image on a horizontal axis.
        [Browsable(true), 
        Category("Device"), 
        DefaultValue(false)
        ]
        public bool DeviceFlipHorizontal {
            set {
                try
                {
                    this.axICImagingControl1.DeviceFlipHorizontal = value;
                }
                catch (COMException ex)
                {
                    if (m_bIntialising)
                        return;
                    else
                        throw new ICException(ex);
                }
            } 
            get {
                try
                {
                    return this.axICImagingControl1.DeviceFlipHorizontal;
                }
                catch (COMException ex)
                {
                    if (this.DesignMode)
                        return false;
                    else
                        throw new ICException(ex);
                }
            }
        }
        private bool ShouldSerializeDeviceFlipHorizontal()
        {
            return DeviceFlipHorizontalAvailable;
        }
        /// Returns whether the device has the capability to mirror the image 
        /// along the vertical axis.
        [Browsable(false)]
        public bool DeviceFlipVerticalAvailable {
            get {
                try
                {
                    return this.axICImagingControl1.DeviceFlipVerticalAvailable;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Set or Get the current state for flipping vertically.
        /// Set or get whether the device driver is configured to mirror
        /// the image on a vertical axis.
        [Browsable(true), 
        Category("Device"), 
        DefaultValue(false)
        ]
        public bool DeviceFlipVertical {
            set {
                try
                {
                    this.axICImagingControl1.DeviceFlipVertical = value;
                }
                catch (COMException ex)
                {
                    if (m_bIntialising)
                        return;
                    else 
                        throw new ICException(ex);
                }
            } 
            get {
                try
                {
                    return this.axICImagingControl1.DeviceFlipVertical;
                }
                catch (COMException ex)
                {
                    if (this.DesignMode)
                        return false;
                    else
                        throw new ICException(ex);
                }
            }
           
        }
        private bool ShouldSerializeDeviceFlipVertical()
        {
            return DeviceFlipVerticalAvailable;
        }
        /// Returns whether the underlying device is still valid.
        [Browsable(false)]
        public bool DeviceValid {
            get {
                try
                {
                    return this.axICImagingControl1.DeviceValid;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        
        /// Gets the current actual frame rate of the video source.
        /// You can judge the performance of a grabber with this property.
        /// Usually this value is slightly different from DeviceFrameRate. 
        /// Reasons for this divergence are frame drops and other 
        /// irreproducible glitches and inaccuracies.
        [Browsable(false)]
        public float DeviceCurrentActualFrameRate {
            get {
                try
                {
                    return this.axICImagingControl1.DeviceCurrentActualFrameRate;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Returns whether the underlying video capture device provides the access to 
        /// external video tape recorders.
        /// Use this property to determine whether a VCR can be accessed. 
        /// VCRs will be used for producing video stream from video tapes instead of 
        /// from live sources such as cameras. 
        /// This property should always be queried before using accessing a VCR, 
        /// otherwise an exception could be thrown, when a VCR is not available.
        [Browsable(false)]
        public bool ExternalTransportAvailable {
            get {
                try
                {
                    return this.axICImagingControl1.ExternalTransportAvailable;
                }
                catch (COMException ex)
                {
                    if (this.DesignMode)
                        return false;
                    else
                        throw new ICException(ex);
                }
            }
        }
        /// Set or Get the mode of the external VCR.
        /// With this property the driver is commanded to set a VCR in one of the following modes:
        /// STOP, FWD, RWD, FSTP (step one frame forth), RSTP (step one frame back), PAUSE, RECORD, 
        /// EJECT, PLAY.
        [Browsable(false), 
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]
        public ExternalTransportModes ExternalTransportMode {
            set {
                try
                {
                    this.axICImagingControl1.ExternalTransportMode = (ICImagingControl3.ExternalTransportModes)value;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
            get {
                try
                {
                    return (ExternalTransportModes)this.axICImagingControl1.ExternalTransportMode;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        private bool ShouldSerializeExternalTransportMode()
        {
            return ExternalTransportAvailable;
        }

        /// Get, or set the current colorformat for memory grabbing
        /// Set this property to the specific TColorformatEnum value to declare
        /// the desired color format of the live stream images.  
        /// The frame filter interface also uses this color format convention, which results 
        /// In fact that custom filter dll has access only for these formats. Default value 
        /// is ICRgb24. When memory grabbing is performed on a device whose current color model does 
        /// not match the  grabber current color model, the grabber driver 
        /// scales and color converts the displayed image. In other words, the driver 
        /// translates the video's current color model to the grabber 
        /// current color model. Grabber color conversion enables devices to properly display 
        /// live video  in color on gray-scale formats. For example, you can view a 24-bit color 
        /// bitmap in eight-bit gray scale, by settting MemoryCurrentGrabberColorformat = ICRgb8.
        /// However, gray scale format is not the only converting to colored images. Vice versa is
        /// also supported. In other words, you can set the type of the grabber current color model 
        /// to show viewonly gray scale video data as colored imagery. For example, setting 
        /// MemoryCurrentGrabberColorformat = ICRgb32, whereas the device driver outputs 8 bit gray scale images, 
        /// the images are shown in colored mode by adding color information. In this case the values 
        /// in the color channels are duplicated.
        [Browsable(true), 
        Category("Video Control Properties")
        ]
        public ICImagingControlColorformats MemoryCurrentGrabberColorformat {
            set {
                try
                {
                    this.axICImagingControl1.MemoryCurrentGrabberColorformat = (ICImagingControl3.ICImagingControlColorformats)value;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
            get {
                try {
                    return (ICImagingControlColorformats)this.axICImagingControl1.MemoryCurrentGrabberColorformat;
                } catch (COMException ex) {
                    if (this.DesignMode)
                        return ICImagingControlColorformats.ICRGB24;
                    else
                        throw new ICException(ex);
                }
                catch (Exception ex)
                {
                    if (this.DesignMode)
                        return ICImagingControlColorformats.ICRGB24;
                    else
                        throw ex;
                }
            }
        }

        /// Get or set the current memory pixelformat
        /// This Property maps the MemoryCurrentGrabberColorformat to the System.Drawing.Imaging.PixelFormat type
        /// that is mostly used in the System.Drawing Namespace. This Property is e.g. useful when UnalignedImageWidth should 
        /// be used, because this call requires that the pixel format is set in the camera for obtaining a ImageBuffer object 
        /// that is addressed via the ImageActiveBuffer property. 
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public PixelFormat MemoryPixelFormat
        {
            get
            {
                if (this.MemoryCurrentGrabberColorformat == ICImagingControlColorformats.ICRGB32)
                    return PixelFormat.Format32bppRgb;        // ICRGB32
                else if (this.MemoryCurrentGrabberColorformat == ICImagingControlColorformats.ICRGB24)
                    return PixelFormat.Format24bppRgb;        // ICRGB24 
                else if (this.MemoryCurrentGrabberColorformat == ICImagingControlColorformats.ICRGB565)
                    return PixelFormat.Format16bppRgb565;     // ICRGB565
                else if (this.MemoryCurrentGrabberColorformat == ICImagingControlColorformats.ICRGB555)
                    return PixelFormat.Format16bppRgb555;     // ICRGB555
                else if (this.MemoryCurrentGrabberColorformat == ICImagingControlColorformats.ICY8)
                    return PixelFormat.Format8bppIndexed;     // ICY8
                else if (this.MemoryCurrentGrabberColorformat == ICImagingControlColorformats.ICUYVY)
                    throw new ArgumentException("UYVY is not defined as a PixelFormat in GDI+.");
                else
                    throw new ArgumentException("Cannot convert the ICImagingControlColorformat to a PixelFormat");

            }
            set
            {
                if (PixelFormat.Format32bppRgb == value)
                    this.MemoryCurrentGrabberColorformat = ICImagingControlColorformats.ICRGB32;// ICRGB32
                else if (PixelFormat.Format24bppRgb == value)
                    this.MemoryCurrentGrabberColorformat = ICImagingControlColorformats.ICRGB24;// ICRGB24 
                else if (PixelFormat.Format16bppRgb565 == value)
                    this.MemoryCurrentGrabberColorformat = ICImagingControlColorformats.ICRGB565;// ICRGB565
                else if (PixelFormat.Format16bppRgb555 == value)
                    this.MemoryCurrentGrabberColorformat = ICImagingControlColorformats.ICRGB555;// ICRGB555
                else if (PixelFormat.Format8bppIndexed == value)
                    this.MemoryCurrentGrabberColorformat = ICImagingControlColorformats.ICY8;   // ICY8
                else
                    throw new ArgumentException("The passed PixelFormat cannot be converted to a Colorformat.");
            }
        }

        /// Returns the device reference time of the last ImageBuffer as returned by ImageActiveBuffer. [property is read-only]
        /// In FireWire or USB cameras are a clock unit. By this time stamps given to e.g. each image it is possible
        /// to determine the exact elapsed time between every two images. In some cameras this time 
        /// may flow slowly. Leave a long term live video burst (e.g. 1 hour) and test back the elapsed time
        /// of e.g. 100frames/100fps. This should be equal to 1. If it is not, than your
        /// camera flows slowly. To avoid this use ReferenceTimeCurrent and ReferenceTimeStart.
        /// Thus, the camera performance frame rate is
        ///  (ReferenceTimeCurrent-ReferenceTimeStart) / ImageBuffer.FrameNumber
        /// The returned value is only valid when the last buffer is still present (not overwritten after 
        /// MemorySnapTimeout seconds RingBufferSize buffers).
        [
        Browsable(false)
        ]
        public double ReferenceTimeCurrent
        {
            get 
            {
                try
                {
                    return this.axICImagingControl1.ReferenceTimeCurrent;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }

        /// Returns the device reference time of the first overall ImageBuffer. [property is read-only]
        /// This returns the device reference time of the first overall ImageBuffer captured since LiveStart() or SnapImage(). 
        /// In FireWire or USB cameras are a clock unit. By this time stamps given to e.g. each image it is possible
        /// to determine the exact elapsed time between every two images. In some cameras this time 
        /// may flow slowly. Leave a long term live video burst (e.g. 1 hour) and test back the elapsed time
        /// of e.g. 100frames/100fps. This should be equal to 1. If it is not, than your
        /// camera flows slowly. To avoid this use ReferenceTimeCurrent and ReferenceTimeStart.
        /// Thus, the camera performance frame rate is
        ///  (ReferenceTimeCurrent-ReferenceTimeStart) / ImageBuffer.FrameNumber
        [
        Browsable(false)
        ]
        public double ReferenceTimeStart
        {
            get 
            {
                try
                {
                    return this.axICImagingControl1.ReferenceTimeStart;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Returns a list of all available VCD properties.
        /// Use this method to obtain a list of all available VCD properties.
        [Browsable(true),
        Editor(typeof(ICNetControl_UIVCDEditor), typeof(System.Drawing.Design.UITypeEditor)), 
        Category("Device")]
        public ICImagingControl3.VCDPropertyItems VCDPropertyItems
        {
            get
            {
                try
                {
                    return this.axICImagingControl1.VCDPropertyItems;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Does a still display of the current live video frame.
        /// Set this property to true only freezes the display; video 
        /// acquisition remains active. Set to false again to resume 
        /// following the video. For stopping video acquisition itself, 
        /// call the  method.
        [Browsable(true), 
        DefaultValue(false), 
        Category("Video Control Properties")
        ]
        public bool LivePause {
            set {
                this.axICImagingControl1.LivePause = value;
            }
            get {
                return this.axICImagingControl1.LivePause;
            }
        }
        /// Returns whether the VCD driver implements the  method.
        /// Use this property to find out whether the SignalDetected property
        /// should be used.
        [Browsable(false)]
        public bool SignalDetectedAvailable {
            get {
                try
                {
                    return this.axICImagingControl1.SignalDetectedAvailable;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }

        /// Returns whether the a signal is currently detected.
        /// Use this property to find out whether a signal is detected on the 
        /// connected device.
        /// Check SignalDetectedAvailable before using it.
        [Browsable(false), 
        Category("Device")
        ]
        public bool SignalDetected {
            get {
                try
                {
                    return this.axICImagingControl1.SignalDetected;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Get the number of frame drops after LiveStart.
        /// The property holds the number of frame drops after having called LiveStart.
        /// The driver will try to process all frames. Sometimes only a couple of frames could be
        /// processed in real time manner, with the consequence that the frame filters is temporarily
        /// blocked and the camera thus drops frames. This value should be approximately zero.
        /// Otherwise your frame filters do their job too slowly.
        [Browsable(false)]
        public int DeviceCountOfFramesDropped {
            get {
                try
                {
                    return this.axICImagingControl1.DeviceCountOfFramesDropped;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Get the number of frames not dropped after LiveStart.
        /// The property holds the number of frame that could be processed in time.
        [Browsable(false)]
        public int DeviceCountOfFramesNotDropped {
            get {
                try
                {
                    return this.axICImagingControl1.DeviceCountOfFramesNotDropped;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }
        /// Show the Device- and Format Configuration Dialogs.
        public void ShowPropertyDialog()
        {
            try
            {
                this.axICImagingControl1.ShowPropertyDialog();
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }
        /// Show the Device- and Format Configuration Dialogs.
        /// The ShowDeviceSettingsDialog method opens the dialog for 
        /// configuring the underlying Video Capture Device. The dialog is driver specific 
        /// and allows the user to set the device parameters that affect the quality of 
        /// the captured video, such as brightness, contrast, saturation,
        /// sharpness, gain, and color enhancement.
        /// Which properties will be actually displayed in this dialog is driver dependent.
        public void ShowDeviceSettingsDialog()
        {
            try
            {
                this.axICImagingControl1.ShowDeviceSettingsDialog();
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }
        /// Loads a device state from a buffer (e.g. Settings.Default.LastIC2Settings).
        /// This method reconfigures the driver according to the settings 
        /// specified in a state string obtained by SaveDeviceState. The new settings for the device can include the video format,  
        /// external triggering, color format, flip horizontal, flip vertical, grabber active, and image ring buffer size.
        public void LoadDeviceState(string state, bool OpenDev)
        {
            try
            {
                this.axICImagingControl1.LoadDeviceState(state, OpenDev);
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }
        /// Returns a device state as string  (e.g. for Settings.Default.LastIC2Settings)
        /// Use this method to get the state of the framegrabber and 
        /// stores all the properties listed in LoadDeviceState.
        public string SaveDeviceState()
        {
            try
            {
                return this.axICImagingControl1.SaveDeviceState();
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }
        /// Loads a device state from a file specified by a path.
        /// This method reconfigures the driver according to the settings specified in the file.
        /// The new settings for the device include the video format, external triggering, 
        /// color format, flip horizontal, flip vertical, grabber active, and image ring buffer size.
        public void LoadDeviceStateFromFile(string filename, bool OpenDev)
        {
            try
            {
                this.axICImagingControl1.LoadDeviceStateFromFile(filename, OpenDev);
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }
        /// Saves a device state to a file specified by a path.
        /// Use this method to obtain the state of the framegrabber. 
        /// The saved state includes the video format, external triggering, color format, 
        /// flip horizontal, flip vertical, grabber active, and image ring buffer size.
        /// These properties can be changed by loading the file via the method 
        /// LoadDeviceStateFromFile. 
        public void SaveDeviceStateToFile(string filename) 
        {
            try
            {
                this.axICImagingControl1.SaveDeviceStateToFile(filename);
            }
            catch (COMException ex)
            {
                throw new ICException(ex);
            }
        }
        /// The overlaybitmap bitmap being used when the OnOverlayUpdate event is raised.
        [Browsable(false)]
        public OverlayBitmap OverlayBitmap {
            get {
                try
                {
                    return new OverlayBitmap(this.axICImagingControl1.OverlayBitmap);
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }

        #region frame filter related methods and constants
        /// Handles frame event
        private void axICImagingControl1_ImageAvailable(object sender, AxICImagingControl3._IICImagingControlEvents_ImageAvailableEvent e)
        {
            if (ImageAvailable != null)
            {
                int idx = e.bufferIndex - 1;
                ICImagingControl.ImageAvailableHandler imageReceiver = ImageAvailable;
                imageReceiver(this, new ImageAvailableEventArgs(idx, ImageBuffers[idx] ));
            }
        }

        /// Handles ICImagingControl.DeviceLost
        private void OnDeviceLost(object sender, EventArgs e) {
            if ( this.DeviceLost != null ) {
                this.DeviceLost(this, EventArgs.Empty );
            }
        }
        /// Handles ICImagingControl.OverlayUpdate
        private void axICImagingControl1_OverlayUpdate(object sender, AxICImagingControl3._IICImagingControlEvents_OverlayUpdateEvent e) {
            
            if (this.OverlayUpdate != null) {
                OverlayBitmap ovp = new OverlayBitmap(e.overlay);

                OverlayUpdateHandler ovpReceiver = OverlayUpdate;
                ovpReceiver(this, new OverlayUpdateEventArgs( ovp, e.sampleStartTime , e.sampleEndTime ));
            }
        }
        /// Handles ICImagingControl.OnHScroll
        private void axICImagingControl1_OnHScroll(object sender, AxICImagingControl3._IICImagingControlEvents_OnHScrollEvent e) {
            if ( OnHScroll != null )
            {
                ScrollEventHandler receiver = OnHScroll;
                receiver(this, new ScrollEventArgs( e.xPos, e.yPos ));
            }
        }
        /// Handles ICImagingControl.OnVScroll
        private void axICImagingControl1_OnVScroll(object sender, AxICImagingControl3._IICImagingControlEvents_OnVScrollEvent e) {
            if ( OnVScroll != null )
            {
                ScrollEventHandler receiver = OnVScroll;
                receiver(this, new ScrollEventArgs( e.xPos, e.yPos ));
            }
        }
        /// Handles ICImagingControl.MouseDown
        private void axICImagingControl1_MouseDownEvent(object sender, _IICImagingControlEvents_MouseDownEvent e) {
            if ( MouseDown != null )
            {
                MouseEventHandler receiver = MouseDown;
                receiver(this, new MouseEventArgs( e.button, e.shift, e.xPos, e.yPos ));
            }
        }
        /// Handles ICImagingControl.MouseMove
        private void axICImagingControl1_MouseMoveEvent(object sender, _IICImagingControlEvents_MouseMoveEvent e) {
            if ( MouseMove != null )
            {
                MouseEventHandler receiver = MouseMove;
                receiver(this, new MouseEventArgs( e.button, e.shift, e.xPos, e.yPos ));
            }
        }
        /// Handles ICImagingControl.MouseUp
        private void axICImagingControl1_MouseUpEvent(object sender, _IICImagingControlEvents_MouseUpEvent e)
        {
            if ( MouseUp != null )
            {
                MouseEventHandler receiver = MouseUp;
                receiver(this, new MouseEventArgs( e.button, e.shift, e.xPos, e.yPos ));
            }
        }

        private void findFiltersInAssembly(Assembly assembly, ArrayList filterList)
        {
            try
            {
                Type[] ts = assembly.GetTypes();
                foreach (Type t in ts)
                {
                    object[] attrs = t.GetCustomAttributes(typeof(FilterInfoAttribute), false);
                    if (attrs.Length > 0)
                    {
                        FilterInfoAttribute fa = (FilterInfoAttribute)attrs[0];
                        filterList.Add(new LocalFrameFilterInfo(t, fa.Name, assembly.GetName().Name, assembly.CodeBase));
                    }
                }
            }
            catch (ReflectionTypeLoadException)
            {
                // Ignore all assemblies that could not be scanned
            }
            
        }
        
        /// Specifies the search path for frame filters.
        [Browsable(false)]
        public string FrameFilterPath
        {
            set { this.axICImagingControl1.FrameFilterPath = value; }
        }
        /// Returns information about all available frame filters.
        [Browsable(false)]
        public FrameFilterInfo[] FrameFilterInfos {
            get
            {
                ArrayList infos = new ArrayList();
                for (int i = 1; i <= this.axICImagingControl1.FrameFilterInfos.Count; ++i)
                {
                    infos.Add(new OCXFrameFilterInfo(this.axICImagingControl1.FrameFilterInfos[i]));
                }
                Assembly caller = Assembly.GetEntryAssembly();

                findFiltersInAssembly(caller, infos);
                AssemblyName[] refs = caller.GetReferencedAssemblies();
                foreach (AssemblyName r in refs)
                {
                    Assembly assembly = Assembly.Load(r);
                    findFiltersInAssembly(assembly, infos);
                }
                FrameFilterInfo[] result = new FrameFilterInfo[infos.Count];
                infos.CopyTo(result, 0);
                return result;
            }
        }
        /// Creates a frame filter given by name.
        /// Name of the frame filter to be created.
        /// When the system is unable to find the frame filter specified by the name parameter, 
        /// a COMException exception will be thrown.
        public FrameFilter FrameFilterCreate(string name)
        {
            return this.FrameFilterCreate(name, "");
        }
        /// Creates a frame filter given by name and path.
        /// Name of the frame filter to be created.
        /// Search path for frame filter to be created.
        /// When the system is unable to find the frame filter specified by the name paramater, 
        /// a COMException exception will be thrown.
        public FrameFilter FrameFilterCreate(string name, string module) {
            if (name == null)
            {
                throw new ArgumentNullException("name");
            }
            if (module == null)
            {
                module = "";
            }
            // First search the own assembly
            FrameFilterInfo[] infos = this.FrameFilterInfos;
            foreach (FrameFilterInfo i in infos)
            {
                if (i.Name == name)
                {
                    if (module == "" || module == i.ModulePath)
                    {
                        LocalFrameFilterInfo info = i as LocalFrameFilterInfo;
                        if(  info != null )
                        {
                            FrameFilter result = this.FrameFilterCreate(info.CreateFilter());
                            result.m_CreationInfo = info;
                            return result;
                        }
                    }
                }
            }
            // Then call the OCX method
            ICImagingControl3.FrameFilter ocxResult = this.axICImagingControl1.FrameFilterCreateString(name, module);
            return new FrameFilter(ocxResult);
        }
        /// Creates a frame filter given by a ICFrameFilterInfo object.
        /// ICFrameFilterInfo object
        public FrameFilter FrameFilterCreate(FrameFilterInfo info) {
            if (info == null)
            {
                throw new ArgumentNullException("info");
            }
            LocalFrameFilterInfo localInfo = info as LocalFrameFilterInfo;
            OCXFrameFilterInfo ocxInfo = info as OCXFrameFilterInfo;
    
            if (localInfo != null)
            {
                FrameFilter result = this.FrameFilterCreate( localInfo.CreateFilter() );
                result.m_CreationInfo = localInfo;
                return result;
            }
            // Call the OCX method
            ICImagingControl3.FrameFilter ocxResult = this.axICImagingControl1.FrameFilterCreate(ocxInfo.m_FilterInfo);
            return new FrameFilter(ocxResult);
        }
        /// Create a frame filter from the specified instance of a FrameFilterImpl object.
        /// A FrameFilter object that wraps the provided FrameFilterImpl object instance.
        public FrameFilter FrameFilterCreate(FrameFilterImpl impl)
        {
            if (impl == null)
                throw new ArgumentNullException("impl");
            // first unclutter the NET filter from its COM dependant OCX elements
            FrameFilterWrapper wrapper = new FrameFilterWrapper( impl );
            // create the Localfilter from the ocx
            ICImagingControl3.FrameFilter ocxResult = this.axICImagingControl1.FrameFilterCreate_( wrapper.getPtr() );
            // create the framefilter instance containing all information from the FrameFilterWrapper
            FrameFilter rf = new FrameFilter( ocxResult );
            // create the LocalFrameFilterInfo out of the FrameFilterImpl
            rf.m_CreationInfo = new LocalFrameFilterInfo( impl );
            // return the framefilter
            return rf;

        }
        /// Provides access to the device frame filter list.
        /// This property provides access to the device FrameFilterList object of the driver.
        public FrameFilters DeviceFrameFilters {
            get {
                return new FrameFilters(this.axICImagingControl1.DeviceFrameFilters);
            }
        }
        /// Provides access to the display frame filter list.
        /// This property provides access to the display FrameFilterList object of the driver.
        public FrameFilters DisplayFrameFilters {
            get {
                return new FrameFilters(this.axICImagingControl1.DisplayFrameFilters);
            }
        }
        /// Returns the width of the live display output.
        [Browsable(false)]
        public int LiveDisplayOutputWidth
        {
            get 
            { 
                return this.axICImagingControl1.LiveDisplayOutputWidth;
            }
        }

        /// Returns the height of the live display output.
        [Browsable(false)]
        public int LiveDisplayOutputHeight
        {
            get 
            { 
                return this.axICImagingControl1.LiveDisplayOutputHeight;
            }
        }

        /// Properties of System.Drawing.Size type to hold the width and height of the live display output.
        [Browsable(false)]
        public System.Drawing.Size LiveDisplayOutputSize
        {
            get
            {
                return new System.Drawing.Size(this.LiveDisplayOutputWidth, this.LiveDisplayOutputHeight);
            }
        }

        /// Access to the Sink object
        /// Use this property to assign a target to the IC to which it can deliver the video stream.
        [Browsable(false), 
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
        ]public BaseSink Sink
        {
            set
            {
                if (value == null)
                    throw new ArgumentNullException();

                this.axICImagingControl1.Sink = value.BaseSinkPtr;
            }
            get
            {
                ICImagingControl3.IBaseSink bc = this.axICImagingControl1.Sink;

                switch (bc.SinkType)
                {
                    case ICImagingControl3.BaseSinkTypes.BaseSinkTypeFrameHandler:
                        ICImagingControl3.FrameHandlerSink ocxFrameHandler = (ICImagingControl3.FrameHandlerSink)bc;
                        return new FrameHandlerSink(ocxFrameHandler);

                    case ICImagingControl3.BaseSinkTypes.BaseSinkTypeMediaStream:
                        ICImagingControl3.MediaStreamSink ocxMediaStream = (ICImagingControl3.MediaStreamSink)bc;
                        return new MediaStreamSink(ocxMediaStream);

                    default:
                        throw new Exception("Unknown sink type set");
                }
            }
        }

        public PathPositions OverlayBitmapPosition
        {
            get
            {
                return (PathPositions)this.axICImagingControl1.OverlayBitmapPosition;
            }
            set
            {
                try
                {
                    this.axICImagingControl1.OverlayBitmapPosition = (ICImagingControl3.PathPositions)value;
                }
                catch (COMException ex)
                {
                    throw new ICException(ex);
                }
            }
        }

        /// Retrieve an OverlayBitmap that is associated with a PathPositions
        [Browsable(false)]
        public ICImagingControl.OverlayBitmapPathAccessor OverlayBitmapAtPath
        {
            get
            {
                return new OverlayBitmapPathAccessor(this.axICImagingControl1);
            }
        }

        /// Returns a list of all available MediaStream objects.
        public MediaStreamContainer[] MediaStreamContainers {
            get {
                MediaStreamContainer[] containers = new MediaStreamContainer[this.axICImagingControl1.MediaStreamContainers.Count];
                for (int i = 1; i <= this.axICImagingControl1.MediaStreamContainers.Count; i++)
                {
                    containers[i - 1] = new MediaStreamContainer(this.axICImagingControl1.MediaStreamContainers[i]);
                }
                return containers;
            }
        }

        /// Provides information about active device debayering.
        [Browsable(false)]
        public bool DeBayerActive {
            get {
                return this.axICImagingControl1.DeBayerActive;
            }
        }

        /// Provides information about start pattern of the debayering.
        [Browsable(false)]
        public DeBayerStartPatterns DeBayerStartPattern {
            get {
                return (DeBayerStartPatterns)this.axICImagingControl1.DeBayerStartPattern;
            }
            set {
                this.axICImagingControl1.DeBayerStartPattern = (ICImagingControl3.DeBayerStartPatterns)value;
            }
        }

        /// Provides information about the mode of the debayering.
        [Browsable(false)]
        public DeBayerModes DeBayerMode {
            get {
                return (DeBayerModes)this.axICImagingControl1.DeBayerMode;
            }
            set {
                this.axICImagingControl1.DeBayerMode = (ICImagingControl3.DeBayerModes)value;
            }
        }


        /// Determines whether a snap operation will show the last image in the video live display.
        [Browsable(true)]
        public bool LiveShowLastBuffer
        {
            get {
                return this.axICImagingControl1.LiveShowLastBuffer;
            }
            set
            {
                this.axICImagingControl1.LiveShowLastBuffer = value;
            }
        }

        /// Check this property to configure IC to call FrameHandler sink in a compatible mode.
        [Browsable(true)]
        public bool SinkCompatibilityMode {
            get {
                return this.axICImagingControl1.SinkCompatibilityMode;
            }
            set
            {
                this.axICImagingControl1.SinkCompatibilityMode = value;
            }
        }
        #endregion
    }
}
