namespace BRARERIX.Imaging
{
	using System.Windows.Forms;

	/// <summary>
	/// Class to hold definitions of VCD ids and VCD interfaces for IVCDPropertyItems
	/// </summary>
	public class VCDIDs
	{
		public const string VCDInterface_Range  = "{99B44940-BFE1-4083-ADA1-BE703F4B8E03}" ;	// access via IVCDRangeProperty
		public const string VCDInterface_Switch = "{99B44940-BFE1-4083-ADA1-BE703F4B8E04}" ;	// access via IVCDSwitchProperty
		public const string VCDInterface_Button = "{99B44940-BFE1-4083-ADA1-BE703F4B8E05}" ;	// access via IVCDButtonProperty
		public const string VCDInterface_MapStrings = "{99B44940-BFE1-4083-ADA1-BE703F4B8E06}" ;	// access via IVCDMapStringsProperty
		public const string VCDInterface_AbsoluteValue = "{99B44940-BFE1-4083-ADA1-BE703F4B8E08}" ;	// access via IVCDAbsoluteValueProperty

		public const string VCDElement_Value 	= "{B57D3000-0AC6-4819-A609-272A33140ACA}" ; // for VCDRangeProperty, VCDAbsoluteValueProperty
		public const string VCDElement_Auto     = "{B57D3001-0AC6-4819-A609-272A33140ACA}" ; // for VCDSwitchProperty
		public const string VCDElement_OnePush 	= "{B57D3002-0AC6-4819-A609-272A33140ACA}" ; // for VCDButtonProperty.
		public const string VCDElement_ResetValue = "{B57D3003-0AC6-4819-A609-272A33140ACA}" ; // for VCDMultiSlopeProperty

		public const string VCDID_Brightness				= "{284C0E06-010B-45BF-8291-09D90A459B28}" ;
		public const string VCDID_Contrast					= "{284C0E07-010B-45BF-8291-09D90A459B28}" ;
		public const string VCDID_Hue						= "{284C0E08-010B-45BF-8291-09D90A459B28}" ;
		public const string VCDID_Saturation				= "{284C0E09-010B-45BF-8291-09D90A459B28}" ;
		public const string VCDID_Sharpness					= "{284C0E0A-010B-45BF-8291-09D90A459B28}" ;
		public const string VCDID_Gamma						= "{284C0E0B-010B-45BF-8291-09D90A459B28}" ;
		public const string VCDID_ColorEnable				= "{284C0E0C-010B-45BF-8291-09D90A459B28}" ;
		public const string VCDID_WhiteBalance				= "{284C0E0D-010B-45BF-8291-09D90A459B28}" ;
		public const string VCDID_BacklightCompensation		= "{284C0E0E-010B-45BF-8291-09D90A459B28}" ;
		public const string VCDID_Gain						= "{284C0E0F-010B-45BF-8291-09D90A459B28}" ;

		public const string VCDID_Pan				= "{90D5702A-E43B-4366-AAEB-7A7A10B448B4}" ;
		public const string VCDID_Tilt				= "{90D5702B-E43B-4366-AAEB-7A7A10B448B4}" ;
		public const string VCDID_Roll				= "{90D5702C-E43B-4366-AAEB-7A7A10B448B4}" ;
		public const string VCDID_Zoom				= "{90D5702D-E43B-4366-AAEB-7A7A10B448B4}" ;
		public const string VCDID_Exposure			= "{90D5702E-E43B-4366-AAEB-7A7A10B448B4}" ;
		public const string VCDID_Iris				= "{90D5702F-E43B-4366-AAEB-7A7A10B448B4}" ;
		public const string VCDID_Focus				= "{90D57030-E43B-4366-AAEB-7A7A10B448B4}" ;
		public const string VCDID_TriggerMode		= "{90D57031-E43B-4366-AAEB-7A7A10B448B4}" ; // Interfaces VCDMapStrings and VCDSwitch
        public const string VCDID_VCRCompatibilityMode = "{90D57032-E43B-4366-AAEB-7A7A10B448B4}";
		public const string VCDID_SignalDetected		= "{90D57033-E43B-4366-AAEB-7A7A10B448B4}";

		public const string VCDID_TestPattern		= "{F7EAA79E-90FA-4969-B05F-9BDAF1A4328F}" ; // Interfaces VCDMapStrings and VCDSwitch
		public const string VCDID_MultiSlope		= "{630B1F3E-4A0A-4963-89B1-86BA8FDA2990}" ;
		/* VCDMultiSlopeProperty: 
		   Element interfaces:
			VCDElement_Value: Slope value
			VCDElement_ResetValue: Reset value
		 */
		public const string VCDElement_MultiSlope_SlopeValue0	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3090}" ;
		public const string VCDElement_MultiSlope_ResetValue0	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3091}" ;
		public const string VCDElement_MultiSlope_SlopeValue1	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3190}" ;
		public const string VCDElement_MultiSlope_ResetValue1	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3191}" ;
		public const string VCDElement_MultiSlope_SlopeValue2	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3290}" ;
		public const string VCDElement_MultiSlope_ResetValue2	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3291}" ;
		public const string VCDElement_MultiSlope_SlopeValue3	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3390}" ;
		public const string VCDElement_MultiSlope_ResetValue3	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3391}" ;
		public const string VCDElement_MultiSlope_SlopeValue4	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3490}" ;
		public const string VCDElement_MultiSlope_ResetValue4	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3491}" ;
		public const string VCDElement_MultiSlope_SlopeValue5	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3590}" ;
		public const string VCDElement_MultiSlope_ResetValue5	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3591}" ;
		public const string VCDElement_MultiSlope_SlopeValue6	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3690}" ;
		public const string VCDElement_MultiSlope_ResetValue6	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3691}" ;
		public const string VCDElement_MultiSlope_SlopeValue7	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3790}" ;
		public const string VCDElement_MultiSlope_ResetValue7	= "{630B1F3E-4A0A-4963-89B1-86BA8FDA3791}" ;

		public const string VCDElement_WhiteBalanceBlue	= "{6519038A-1AD8-4E91-9021-66D64090CC85}" ;	// Element of VCDWhiteBalance (Blue)
		public const string VCDElement_WhiteBalanceRed	= "{6519038B-1AD8-4E91-9021-66D64090CC85}" ;	// Element of VCDWhiteBalance (Red)
		
		public const string VCDElement_AutoReference	= "{6519038C-1AD8-4E91-9021-66D64090CC85}" ;	// Indirect reference element for the Auto value of a property which is not directly available. E.g. VCDDeviceSetParam:WhiteBalance:BlueScale

		public const string VCDElement_TriggerPolarity	= "{6519038D-1AD8-4E91-9021-66D64090CC85}" ;	// Element of VCDTriggerMode (Polarity)
		public const string VCDElement_TriggerMode		= "{6519038E-1AD8-4E91-9021-66D64090CC85}" ;	// Element of VCDTriggerMode (Mode)

		public const string VCDID_GPIO              = "{86D89D69-9880-4618-9BF6-DED5E8383449}" ;	// general purpose I/O pin commands
        public const string VCDElement_GPIOIn       = "{7D006621-761D-4B88-9C5F-8B906857A500}" ;    // in pin value
        public const string VCDElement_GPIOOut      = "{7D006621-761D-4B88-9C5F-8B906857A501}" ;    // out pin value
        public const string VCDElement_GPIOWrite    = "{7D006621-761D-4B88-9C5F-8B906857A502}" ;    // Apply button triggers writing the current GPIOOut value 
        public const string VCDElement_GPIORead     = "{7D006621-761D-4B88-9C5F-8B906857A503}" ;    // Apply button triggers reading the current GPIOIn value

        public const string VCDID_Strobe            = "{DC320EDE-DF2E-4A90-B926-71417C71C57C}" ;    // strobe commands
        public const string VCDElement_StrobePolarity= "{B41DB628-0975-43F8-A9D9-7E0380580ACA}" ;   // Element of VCDID_Strobe (the polarity)
        public const string VCDElement_StrobeDuration= "{B41DB628-0975-43F8-A9D9-7E0380580ACB}" ;   // Element of VCDID_Strobe (the duration)
        public const string VCDElement_StrobeDelay   = "{B41DB628-0975-43F8-A9D9-7E0380580ACC}" ;   // Element of VCDID_Strobe (the delay)
        public const string VCDElement_StrobeMode    = "{B41DB628-0975-43F8-A9D9-7E0380580ACD}" ;   // Element of VCDID_Strobe (the strobe mode): STROBE_DISABLE, STROBE_ENABLE, STROBE_ACTIVE
   }


}
