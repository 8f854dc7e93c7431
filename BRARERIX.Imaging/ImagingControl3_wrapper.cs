using System;
using System.Runtime.InteropServices;
using System.Drawing;
using System.Drawing.Imaging;
using System.ComponentModel;

namespace BRARERIX.Imaging{
	internal class TISDLLNAMES{
		public const string UDSHL = "BRARERIX_UDSHL07_vc71.dll";
		public const string DSHOWLIB = "BRARERIX_DShowLib07_vc71.dll";
		public const string OCXSTRING ="ICIMAGINGCONTROL.OCX";
	}
	internal class CTISLicense : License{
		private string m_cLizensstring="";
		public CTISLicense(string szl){
			m_cLizensstring=szl;
		}
		public override void Dispose(){}

		public string SetChar(){
			string szRet="";
			for (int i=0;i<m_cLizensstring.Length;i++){
				szRet+=(char)(m_cLizensstring[i]^179);
			}
			return szRet;
		}

		public void GetChar(string szIn){
			m_cLizensstring="";
			for (int i=0;i<szIn.Length;i++){
				m_cLizensstring+=(char)(szIn[i]^179);
			}
		}
		public override string LicenseKey{
			get {return m_cLizensstring;}
		}
	}
	internal class CTIS : LegacyPlugin {
		// Externe Funktionen
		[DllImport(TISDLLNAMES.UDSHL, EntryPoint="CheckDirectXVer", 
			 CharSet = CharSet.Unicode )]
		public static extern int CheckDirectXVer(ref string src); 
		[DllImport(TISDLLNAMES.UDSHL, EntryPoint="GetDeviceString", 
			 CharSet = CharSet.Unicode )]
		public static extern bool GetDeviceString(ref string src); 

		public CTIS(){}

		#region Funktionen
		/// <summary>
		///		Ermittelt die im System installierte DirectX Revision.
		/// </summary>
		/// <param name="src">
		///		String, der die aktuelle DirectX Revision als Rückgabewert 
		///		erhält.
		///		</param>
		/// <returns>
		///		Ungleich 0, wenn die DirectX Revision ermittelt werden konnte.
		/// </returns>
		public int getDirectXVer(ref string src){
			return CheckDirectXVer(ref src);
		}

		public bool getDeviceString(string dev){
			return GetDeviceString(ref dev);
		}


		#endregion Funktionen 
	}

	internal class MyLicenseprovider : LicenseProvider
	{
		public override License GetLicense(LicenseContext context, Type type, object instance, bool allowExceptions)
		{
			string szKey = "";
			if(context.UsageMode == LicenseUsageMode.Runtime)
			{
				new CTIS();
				szKey = context.GetSavedLicenseKey(type, null);
				if(string.IsNullOrEmpty(szKey))
					return null;

				CTISLicense savedLicense = new CTISLicense(szKey);
				savedLicense.GetChar(szKey);
				return savedLicense;
			}

			CTIS brarerix = new CTIS();
			if(brarerix.getDirectXVer(ref szKey) != 0)
			{
				CTISLicense license = new CTISLicense(szKey);
				context.SetSavedLicenseKey(type, license.SetChar());
				return license;
			}
			return null;
		}
	}



	public class MediaStreamSink : BaseSink
	{
		internal ICImagingControl3.MediaStreamSink m_Sink;
		internal MediaStreamSink(ICImagingControl3.MediaStreamSink sink)
		{
			m_Sink = sink;
		}
		public MediaStreamSink(MediaStreamContainer container, string filename)
		{
			if(container == null)
				throw new ArgumentNullException("container");

			if(filename == null)
				throw new ArgumentNullException("filename");

			m_Sink = new ICImagingControl3.MediaStreamSinkClass();
			StreamContainer = container;
			Filename        = filename;
		}
		public MediaStreamSink(MediaStreamContainer container, 
							   AviCompressor codec, 
							   string filename)
		{
			if(container == null)
				throw new ArgumentNullException("container");

			if(codec == null)
				throw new ArgumentNullException("codec");

			if(filename == null)
				throw new ArgumentNullException("filename");

			m_Sink = new ICImagingControl3.MediaStreamSinkClass();
			StreamContainer = container;
			Codec = codec;
			Filename = filename;
		}

		public MediaStreamSink()
		{
			m_Sink = new ICImagingControl3.MediaStreamSinkClass();
		}

		public override bool SinkModeRunning
		{
			get
			{
				return m_Sink.SinkModeRunning;
			}
			set
			{
				m_Sink.SinkModeRunning = value;
			}
		}

		internal override ICImagingControl3.IBaseSink BaseSinkPtr
		{
			get
			{
				return m_Sink;
			}
		}


		public string Filename
		{
			get
			{
				return m_Sink.Filename;
			}
			set
			{
				try
				{
					m_Sink.Filename = value;
				}
				catch(System.Runtime.InteropServices.COMException ex)
				{
					throw new ICException(ex);
				}
			}
		}

		public MediaStreamContainer StreamContainer
		{
			get
			{
				return new MediaStreamContainer( m_Sink.StreamContainer);
			}
			set
			{
				try
				{
					m_Sink.StreamContainer = value.m_Container;
				}
				catch(System.Runtime.InteropServices.COMException ex)
				{
					throw new ICException(ex);
				}
			}
		}

		public AviCompressor Codec {
			get
			{
				return new AviCompressor( m_Sink.Codec);
			}
			set
			{
				try
				{
					m_Sink.Codec = value.m_AviCompressor;
				}
				catch(System.Runtime.InteropServices.COMException ex)
				{
					throw new ICException(ex);
				}
			}
		}

		public FrameFilters FrameFilters{ 
			get{
				return new FrameFilters(m_Sink.FrameFilters);
			} 
		}

		public bool FrameTimeCorrection{ 
			get
			{
				return m_Sink.FrameTimeCorrection;
			}

			set
			{
				m_Sink.FrameTimeCorrection = value;
			}
		}
	}

	internal partial class Util
	{
		internal static ICImagingControl3.FrameType ConvertFrameType(FrameType type)
		{
			ICImagingControl3.FrameType fmt = new ICImagingControl3.FrameTypeClass();
			fmt.SubtypeGUID = "{" + type.Subtype.ToString() + "}";
			fmt.Width = type.Width;
			fmt.Height = type.Height;
			fmt.Buffersize = type.BufferSize;

			return fmt;
		}

		internal static FrameType ConvertFrameType(ICImagingControl3.FrameType ft)
		{
			return new FrameType(new System.Guid(ft.SubtypeGUID),
								 ft.Height,
								 ft.Width,
								 ft.Buffersize);
		}

	}

	/// <summary>
	/// A Device encapsulates a capture device.
	/// </summary>
	public class Device
	{
		private ICImagingControl3.Device m_Device;
		internal Device(ICImagingControl3.Device dev)
		{
			m_Device = dev;
		}
		public static implicit operator string(Device dev)
		{
			return dev.Name;
		}
		public string Name
		{
			get { return m_Device.Name; }
		}

		public bool GetSerialNumber(out string str)
		{
			return m_Device.GetSerialNumber(out str);
		}
		
		public override string ToString()
		{
			return this.Name;
		}
		
	}

	public class AviCompressor
	{
		public ICImagingControl3.AviCompressor m_AviCompressor;
		internal AviCompressor(ICImagingControl3.AviCompressor av)
		{
			m_AviCompressor = av;
		}
		public string Name
		{
			get { return m_AviCompressor.Name; }
		}

		public bool PropertyPageAvailable
		{
			get { return m_AviCompressor.PropertyPageAvailable; }
		}

		public void ShowPropertyPage()
		{
			m_AviCompressor.ShowPropertyPage();
		}

		public int CompressorDataSize
		{
			get {return m_AviCompressor.CompressorDataSize;}
		}

		public byte[] CompressorData
		{
			get { return (byte[])m_AviCompressor.CompressorData;}
		}

		public override string ToString()
		{
			return Name;
		}
	}

	public class InputChannel
	{
		private ICImagingControl3.InputChannel m_InputChannel;
		internal InputChannel(ICImagingControl3.InputChannel channel)
		{
			m_InputChannel = channel;
		}
		public string Name
		{
			get { return m_InputChannel.Name; }
		}

		public static implicit operator string(InputChannel channel)
		{
			return channel.Name;
		}

		public override string ToString()
		{
			return this.Name;
		}

	}

	public class VideoNorm
	{
		private ICImagingControl3.VideoNorm m_VideoNorm;
		internal VideoNorm(ICImagingControl3.VideoNorm norm)
		{
			m_VideoNorm = norm;
		}
		public string Name
		{
			get { return m_VideoNorm.Name; }
		}

		public static implicit operator string(VideoNorm norm)
		{
			return norm.Name;
		}
		public override string ToString()
		{
			return this.Name;
		}
	}

	public class VideoFormat
	{
		private ICImagingControl3.VideoFormat m_VideoFormat;
		internal VideoFormat(ICImagingControl3.VideoFormat format)
		{
			m_VideoFormat = format;
		}
		public string Name
		{
			get { return m_VideoFormat.Name; }
		}

		public int Width
		{
			get { return m_VideoFormat.Width; }
		}

		public int Height
		{
			get { return m_VideoFormat.Height; }
		}

		public int BitsPerPixel
		{
			get { return m_VideoFormat.BitsPerPixel; }
		}

		public static implicit operator string(VideoFormat format)
		{
			return format.Name;
		}
		public override string ToString()
		{
			return this.Name;
		}
	}

	/// <summary>
	/// ImageBuffer represents an image buffer in memory that is used to pass 
	/// grabbed image data in the images ring buffer or, if snap mode is set, in
	/// ICImagingControl.ImageBuffers collection. For detailed information about
	/// ICImagingControl.ImageBuffers and ICImagingControl.ImageBuffer please read
	/// also ICImagingControl.ImageBuffers.
	/// </summary>
	public class ImageBuffer
	{
		internal ICImagingControl3.ImageBuffer m_ImageBuffer;
		private int m_Lines;
		private int m_PixelPerLine;
		private int m_BytePerLine;
		private int m_ByteImage;
		private int m_BitsPerPixel;

		unsafe internal ImageBuffer(ICImagingControl3.ImageBuffer buf)
		{
			m_ImageBuffer = buf;

			m_Lines			= m_ImageBuffer.Lines;
			m_PixelPerLine  = m_ImageBuffer.PixelPerLine;
			m_BytePerLine   = m_PixelPerLine 
							* m_ImageBuffer.FrameType.BitsPerPixel
							/ 8;
			m_ByteImage = m_Lines * m_BytePerLine;

			m_BitsPerPixel = m_ImageBuffer.FrameType.BitsPerPixel;

			m_pData = (byte*)(new IntPtr(m_ImageBuffer.ImageDataPtr)).ToPointer();
		}

		/// <summary>
		///	 SaveImage saves the image to the specified file. The full file name has to be passed. 
		///	 </summary>
		///	 <param name="filename">String containing the name of the file to which the image should be written. 
		///	 The string must contain the complete path.</param>
		public void SaveImage( string filename )
		{
		 try
		 {
			m_ImageBuffer.SaveImage(filename);
		 }
		 catch (System.Runtime.InteropServices.COMException ex)
		 {
			throw new ICException(ex);
		 }
		}
		
		/// <summary>
		/// Save the image as bitmap file.
		/// </summary>
		public void SaveAsBitmap(string filename)
		{
			SaveImage(filename);
		}

		/// <summary>
		/// Save the image as bitmap file regarding the desired color format.
		/// </summary>
		public void SaveAsBitmap(string filename, ICImagingControlColorformats fmt)
		{
			try
			{
				m_ImageBuffer.SaveAsBitmap(filename,(ICImagingControl3.ICImagingControlColorformats)fmt);
			}
			catch (System.Runtime.InteropServices.COMException ex)
			{
				throw new ICException(ex);
			}
		}
            
		///	<summary>
		///	Saves the image as a jpeg file.
		/// </summary>
		///	 <param name="filename">File name of the image file</param>
		///	 <param name="quality">Quality of the as JPEG compressed image. 
		///							Valid range is from 0 to 100.
		///							Better quality means better resolution in the image but means also larger 
		///							files.</param>
		public void SaveAsJpeg(string filename, int quality)
		{
			try
			{
				m_ImageBuffer.SaveAsJpeg(filename,quality);
			}
			catch (System.Runtime.InteropServices.COMException ex)
			{
				throw new ICException(ex);
			}
		}

		/// <summary>
		/// This method locks this image buffer.
		/// </summary>
		public void Lock()
		{
			m_ImageBuffer.Lock();
		}

		/// <summary>
		/// This method unlocks this image buffer.
		/// </summary>
		public void Unlock()
		{
			m_ImageBuffer.Unlock();
		}
		
		/// <summary>
		/// This method returns the buffers lock state.
		/// </summary>
		/// <value>TRUE if this buffer is locked, otherwise FALSE</value>
		public bool Locked
		{
			get { return m_ImageBuffer.Locked; }
		}

		/// <summary>
		/// This method removes a maybe set lock of this buffer.
		/// </summary>
		public void ForceUnlock()
		{
			m_ImageBuffer.ForceUnlock();
		}

		/// <summary>
		/// This flag marks if the buffer was locked before it was
		/// handed out via OnFrameReady events.
		/// </summary>
		public bool WasLockedFlag
		{
			get{ return m_ImageBuffer.WasLockedFlag;}
		}

		/// <summary>
		///	SampleStartTime determines in which point in time a sample in the source
		///	has been grabbed. If frames are dropped before the buffer is used, it
		///	does not directly mean that they had been dropped too in the source.
		///	They may be in memory already and will be copied to the buffer later.
		///	</summary>
		///	<value>Start timestamp of the buffer. It will have its value included in begin and end time.
		///		   Value is in seconds from grabber start.
		///		    0 =&gt; sample start is source grabbing start.</value>
		///	<remarks>
		///	SampleStartTime - SampleEndTime is 1/sampleRate
		///	or
		///	((SampleEndTime - SampleStartTime) * sampleRate) % 1 = 0
		///	or
		///	one buffer time is (SampleEndTime - SampleStartTime) = 1 / sampleRate
		///	</remarks>
		public double SampleStartTime
		{
			get{ return m_ImageBuffer.SampleStartTime;}
		}

		/// <summary>
		/// SampleEndTime determines in which point in time a sample in the source
		/// has been grabbed. If frames are dropped before the buffer is used,
		/// it does not ME that they had been dropped too in the source.
		///	They may be in memory already and will be copied to the buffer later.
		///	<value>
		///	End timestamp of the buffer. It will have its value included in begin and end time.
		///		   Value is in seconds from grabber start.
		///		    0 =&gt; sample start is source grabbing start.
		///	</value>
		///	<remarks>
		///	SampleStartTime - SampleEndTime is 1/sampleRate
		///	or
		///	((SampleEndTime - SampleStartTime) * sampleRate) % 1 = 0
		///	or
		///	one buffer time is (SampleEndTime - SampleStartTime) = 1 / sampleRate
		///	</remarks>
		/// </summary>
		public double SampleEndTime
		{
			get { return m_ImageBuffer.SampleEndTime; }
		}


		/// <summary>
		/// Returns the image buffer associated with this buffer as a .NET Bitmap.
		/// </summary>
		public Bitmap Bitmap
		{
			get
			{
				int stride;
				IntPtr ptr ;
				if(FrameType.IsBottomUp)
				{
					stride = (-1) * m_BytePerLine;
					ptr = new IntPtr(m_ImageBuffer.ImageDataPtr + (m_Lines - 1) * m_BytePerLine);
				}
				else
				{
					stride = m_BytePerLine;
					ptr = new IntPtr(m_ImageBuffer.ImageDataPtr);
				}
				Bitmap bmp = new Bitmap(this.PixelPerLine, this.Lines, stride,FrameType.PixelFormat, ptr);
				if(FrameType.PixelFormat == PixelFormat.Format8bppIndexed)
				{
					ColorPalette pal = bmp.Palette;
					for(int i=0;i<256;i++)
					{
						pal.Entries[i] = Color.FromArgb(i,i,i);
					}
					bmp.Palette = pal;
				}

				return bmp;
			}
		}

		/// <summary>
		/// Number of image lines
		/// </summary>
		public int Lines
		{
			get
			{
				return this.m_Lines;
			}
		}

		/// <summary>
		/// Number of pixels in a line.
		/// </summary>
		public int PixelPerLine
		{
			get
			{
				return m_PixelPerLine;
			}
		}

		///	<summary>
		///	Number of bits used to encode a pixel.
		/// </summary>
		///	<value>the expectd bits per pixel of the target buffer</value>
		public int BitsPerPixel
		{
			get
			{
				return m_BitsPerPixel;
			}
		}

		unsafe public byte this[int ByteIndex, int LineIndex]
		{
			get
			{
				if(ByteIndex >= m_BytePerLine || ByteIndex < 0)
				{
					throw new ArgumentOutOfRangeException("ByteIndex", 
														   ByteIndex, 
														   "ByteIndex >= PixelPerLine * BytePerPixel");
				}
				if(LineIndex >= m_Lines || LineIndex < 0)
				{
					throw new ArgumentOutOfRangeException("LineIndex", 
														   LineIndex, 
														   "LineIndex >= Lines");
				}
				return *(m_pData + ByteIndex + LineIndex * m_BytePerLine);
			}
			set
			{
				
				if(ByteIndex >= m_BytePerLine || ByteIndex < 0)
				{
					throw new ArgumentOutOfRangeException("ByteIndex", 
						ByteIndex, 
						"ByteIndex >= PixelPerLine * BytePerPixel");
				}
				if(LineIndex >= m_Lines || LineIndex < 0)
				{
					throw new ArgumentOutOfRangeException("LineIndex", 
						LineIndex, 
						"LineIndex >= Lines");
				}
				*(m_pData + ByteIndex + LineIndex * m_BytePerLine) = value;
			}
		}

		unsafe public byte this[int ByteIndex]
		{
			get
			{
				if(ByteIndex >= m_ByteImage || ByteIndex < 0)
				{
					throw new ArgumentOutOfRangeException("ByteIndex", 
															ByteIndex, 
															"ByteIndex >= PixelPerLine * BytePerPixel * Lines");
				}
				return m_pData[ByteIndex];
			}
			set
			{
				if(ByteIndex >= m_ByteImage || ByteIndex < 0)
				{
					throw new ArgumentOutOfRangeException("ByteIndex", 
						ByteIndex, 
						"ByteIndex >= PixelPerLine * BytePerPixel * Lines");
				}
				m_pData[ByteIndex] = value;
			}
		}

		unsafe public byte* GetImageData()
		{
			return m_pData;
		}

		public IntPtr GetImageDataPtr()
		{
			return new IntPtr(m_ImageBuffer.ImageDataPtr);
		}

		unsafe private byte* m_pData;
		private FrameType FrameType
		{
			get
			{
				return Util.ConvertFrameType(m_ImageBuffer.FrameType);
			}
		}

		/// <summary>
		/// Returns the zero based index number of the image in the ImageBuffers collection.
		///</summary>
		public int Index
		{
			get
			{
				return m_ImageBuffer.Index - 1;
			}
		}                
	}
	
	/// <summary>
	///	 OverlayBitmap provides access to a custom image that can be
	///	 displayed above the current video image. Lines, rectangles, ellipses
	///	 and text can be drawn on it.
	/// </summary>
	public class OverlayBitmap
	{
		private ICImagingControl3.OverlayBitmap m_OverlayBitmap;
		internal OverlayBitmap(ICImagingControl3.OverlayBitmap overlay)
		{
			m_OverlayBitmap = overlay;
		}

		/// <summary>
		///	 DrawLine draws a line on the specified overlay bitmap.
		///	</summary>
		///	 <param name="clr">The color of the line.</param>
		///	 <param name="x0">Start x coordinate of the line.</param>
		///	 <param name="y0">Start y coordinate of the line.</param>
		///	 <param name="x1">End x coordinate of the line.</param>
		///	 <param name="y1">End y coordinate of the line.</param>
		public void	DrawLine(System.Drawing.Color clr, int x0, int y0, int x1, int y1)
		{
			m_OverlayBitmap.DrawLine(convert(clr), x0, y0, x1, y1);
		}

		/// <summary>
		///	 DrawSolidRect draws a filled rectangle on the specified overlay bitmap.
		///	</summary>
		///	 <param name="clr">The fill color of the rectangle</param>
		///	 <param name="x0">x coordinate of the upper left corner.</param>
		///	 <param name="y0">y coordinate of the upper left corner.</param>
		///	 <param name="x1">x coordinate of the lower  right corner.</param>
		///	 <param name="y1">y coordinate of the lower  right corner.</param>
		public void	DrawSolidRect(System.Drawing.Color clr, int x0, int y0, int x1, int y1)
		{
			m_OverlayBitmap.DrawSolidRect(convert(clr), x0, y0, x1, y1);
		}

		/// <summary>
		///	 DrawText writes an text on the specified overlay bitmap
		///	 
		///	 </summary>
		///	 <param name="clr">Foreground color of the text.</param>
		///	 <param name="x0">x coordinate of the upper left corner.</param>
		///	 <param name="y0">y coordinate of the upper left corner.</param>
		///	 <param name="text">Text to be printet on overlay bitmap.</param>
		public void	DrawText(System.Drawing.Color clr, int x0, int y0, string text)
		{
			m_OverlayBitmap.DrawText(convert(clr), x0, y0, text);
		}

		/// <summary>
		///	 DrawSolidEllipse draws a filled ellipse on the specified overlay bitmap.
		///	</summary>
		///	 <param name="clr">Fill color of the ellipse.</param>
		///	 <param name="x0">x coordinate of the upper left corner.</param>
		///	 <param name="y0">y coordinate of the upper left corner.</param>
		///	 <param name="x1">x coordinate of the lower  right corner.</param>
		///	 <param name="y1">y coordinate of the lower  right corner.</param>
		public void	DrawSolidEllipse(System.Drawing.Color clr, int x0, int y0, int x1, int y1)
		{
			m_OverlayBitmap.DrawSolidEllipse(convert(clr), x0, y0, x1, y1);
		}

		/// <summary>
		///	 DrawFrameEllipse draws an ellipse on the specified overlay bitmap.
		///	</summary>
		///	 <param name="clr">The color of the ellipse</param>
		///	 <param name="x0">x coordinate of the upper left corner.</param>
		///	 <param name="y0">y coordinate of the upper left corner.</param>
		///	 <param name="x1">x coordinate of the lower right corner.</param>
		///	 <param name="y1">y coordinate of the lower right corner. </param>
		public void	DrawFrameEllipse(System.Drawing.Color clr, int x0, int y0, int x1, int y1)
		{
			m_OverlayBitmap.DrawFrameEllipse(convert(clr), x0, y0, x1, y1);
		}

		/// <summary>
		///	 DrawFrameRect draws an rectangle on the specified overlay bitmap.
		///	</summary>
		///	 <param name="clr">The border color of the rectangle</param>
		///	 <param name="x0">x coordinate of the upper left corner.</param>
		///	 <param name="y0">y coordinate of the upper left corner.</param>
		///	 <param name="x1">x coordinate of the lower right corner.</param>
		///	 <param name="y1">y coordinate of the lower right corner. </param>
		public void	DrawFrameRect(System.Drawing.Color clr, int x0, int y0, int x1, int y1)
		{
			m_OverlayBitmap.DrawFrameRect(convert(clr), x0, y0, x1, y1);
		}

		///	<summary>
		///	DropOutColor is the color of the overlay bitmap that is
		///	displayed fully transparent.
		///	</summary>
		public System.Drawing.Color DropOutColor
		{
			get 
			{
				return convert(m_OverlayBitmap.DropOutColor);
			}
			set 
			{
				m_OverlayBitmap.DropOutColor = convert(value);
			}
		}

		///	<summary>
		///	Enables or disables the overlay bitmap completely. 
		///	<value>
		///	 If true, the overlay bitmap is displayed.
		///	 </value>
		///	</summary>
		public bool Enable
		{
			get{return m_OverlayBitmap.Enable;}
			set{m_OverlayBitmap.Enable = value;}
		}
        
		///	<summary>
		///	Fill sets the whole overlay bitmap to the given color.
		///	 </summary>
		///	 <param name="clr">
		///	 Color to set inside overlay bitmap.
		///	 </param>
		public void Fill(System.Drawing.Color clr)
		{
			m_OverlayBitmap.Fill(convert(clr));
		}

		///	<summary>
		///	 Flip the overlay bitmap vertically before displaying it.
		///	 </summary>
		///	 <value>flip the image or do not flip the image</value>
		public bool FlipVertical
		{
			get{return m_OverlayBitmap.FlipVertical;}
			set{m_OverlayBitmap.FlipVertical = value;}
		}
        
		///	<summary>
		///	 Font to print text on overlay bitmap.
		///	 </summary>
		public System.Drawing.Font Font
		{
			get
			{
				stdole.IFont font = m_OverlayBitmap.Font;
				FontStyle fs = FontStyle.Regular;
				if(font.Bold)
					fs |= FontStyle.Bold;
				if(font.Italic)
					fs |= FontStyle.Italic;
				if(font.Strikethrough)
					fs |= FontStyle.Strikeout;
				if(font.Underline)
					fs |= FontStyle.Underline;
				System.Drawing.Font f = new System.Drawing.Font(font.Name, 
					(float)font.Size ,  
					fs, 
					GraphicsUnit.Point);
				return f; 
			}
			set
			{
				stdole.StdFont stdfont = (stdole.StdFont)new stdole.StdFontClass();
				stdfont.Bold = value.Bold;
				stdfont.Charset	= value.GdiCharSet;
				stdfont.Italic = value.Italic;
				stdfont.Name = value.Name;
				stdfont.Size = (decimal)value.SizeInPoints;
				stdfont.Strikethrough = value.Strikeout;
				stdfont.Underline = value.Underline;
				m_OverlayBitmap.Font = (stdole.IFont)stdfont;
			}
		}
        
		/// <summary>
		///	 BackColor to print text on overlay bitmap.
		///	</summary>
		public System.Drawing.Color FontBackColor
		{
			get{return convert(m_OverlayBitmap.FontBackColor);}
			set{m_OverlayBitmap.FontBackColor = convert(value);}
		}

		/// <summary>
		///	 If set, the text is printed with transparent background. 
		///	 </summary>
		public bool FontTransparent
		{
			get{return m_OverlayBitmap.FontTransparent;}
			set{m_OverlayBitmap.FontTransparent = value;}
		}

		/// <summary>
		///	 Returns a Graphics object for the overlays device context.
		///	 </summary>
		///	 <remarks>NOTE: A device context must be relased via <see cref="ReleaseGraphics"/>
		///	 </remarks>
		public System.Drawing.Graphics GetGraphics()
		{
			return Graphics.FromHdc((IntPtr)m_OverlayBitmap.GetDC());
		}

		/// <summary>
		///	 ReleaseGraphics releases the overlays device context.
		///	 </summary>
		///	 <param name="gr">
		///	 Graphics object that should be released. This should be the same object that was returned from
		///	 a call to GetGraphics.
		///	 </param>
		///	 <remarks>
		///	 NOTE: The specified Graphics object is no longer valid after this method has been called, and should not be 
		///	 used after the call.
		///	 </remarks>
		public void ReleaseGraphics(System.Drawing.Graphics gr)
		{
			IntPtr hdc = gr.GetHdc();
			m_OverlayBitmap.ReleaseDC((int)hdc);
			gr.ReleaseHdc(hdc);
			gr.Dispose();//Dispose so next access to Graphics will raise an exception.
		}

		private int convert(System.Drawing.Color clr)
		{
			return (clr.B << 16) | (clr.G << 8) | clr.R;
		}

		private System.Drawing.Color convert(int clr)
		{
			return System.Drawing.Color.FromArgb(clr & 255, (clr & 65280) >> 8, (clr & 16711680) >> 16);
		}

		///	<summary>
		///	Indicates the position of the overlay bitmap in the image path.
		///	 </summary>
		public PathPositions PathPosition
		{
			get {return (PathPositions)m_OverlayBitmap.PathPosition;}
		}
        
        ///	<summary>
        ///	Defines color mode for overlay. On D3d9 color formats eOVERLAY_COLORMODE_PALETTIZED is not supported.
        /// If Property "Texture Enables Overlay Color Conversion" is disabled, only eOVERLAY_COLORMODE_ARGB32 can be used.
        ///	 </summary>
        public OverlayColorModes ColorMode {
          get { return (OverlayColorModes)m_OverlayBitmap.ColorMode; }
          set { m_OverlayBitmap.ColorMode = (ICImagingControl3.OverlayColorModes)value; }
        }
	}
}
