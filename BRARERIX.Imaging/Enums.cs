namespace BRARERIX.Imaging
{
	using System.Windows.Forms;
    using System.Drawing;

	/// <summary>
	/// Enumerations
	/// </summary>
	public enum ICImagingControlColorformats
	{
		/// <summary>	ICImagingControl will accept 32 bit RGB buffers</summary>	
		ICRGB32 = 1 			,
		/// <summary>	ICImagingControl will accept 24 bit RGB buffers</summary>	
		ICRGB24 = 2		,
		/// <summary>	ICImagingControl will accept 16 bit RGB565 buffers</summary>	
		ICRGB565 = 3	,
		/// <summary>	ICImagingControl will accept 16 bit RGB555 buffers</summary>
		ICRGB555 = 4	,
		/// <summary>	ICImagingControl will accept 8 bit YCbCr422 UYVY buffers</summary>
		ICY8 = 5			,
		/// <summary>	ICImagingControl will accept 16 bit NV12 UYVY buffers</summary>
		ICUYVY = 6			,
		/// <summary>	ICImagingControl will accept 8 bit monochrome buffers</summary>
		ICY800 = 7			,
		/// <summary>	ICImagingControl will accept 8 bit Bayer output from GigE DCAM cameras</summary>
		ICYGB1 = 8			,
		/// <summary>	ICImagingControl will accept 8 bit Bayer output from GigE DCAM cameras</summary>
		ICYGB0 = 9			,
		/// <summary>	ICImagingControl will accept 8 bit Bayer output from USB DCAM cameras</summary>
		ICBY8 = 10
	}

	public enum DeBayerModes
	{
		Bilinear = 1			,
		Edgesensing = 2	,
		Nearestcolor = 0
	}
	
	public enum DeBayerStartPatterns
	{
		BG = 0					,
		GB = 1					,
		GR = 2				,
		RG = 3				
	}

	public enum OverlayColorModes
	{
		/// <summary>black, red, green and blue are used for the Overlay colors</summary>
		BestFit = 0					,
		Grayscale = 1			,
		Color = 1 << 1		
	}

	public enum ExternalTransportModes
	{
		ET_MODE_NONE = 0x0		,
		ET_MODE_PLAY = 0x10C8   ,
		ET_MODE_STOP = 0x10C9   ,
		ET_MODE_FREEZE = 0x10CA  ,
		ET_MODE_REWIND = 0x10CD ,
		ET_MODE_FASTFORWARD = 0x10CC,
		ET_MODE_RECORD = 0x10CE,
		ET_MODE_RECORD_STROBE = 0x10CF,
		ET_MODE_STEP_FWD = 0x10D0,
		ET_MODE_STEP_REV = 0x1329		
	}

	public enum PathPositions
	{
        Device = 1,
        Sink = 2,
        Display = 4,
        None = 0,

	}
}
