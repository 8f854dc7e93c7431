/*
 * Declares managed bindings for a COM imaging control: event delegates, the dispatch interface
 * through which the control raises its events, and coclass wrappers for the overlay bitmap, the
 * device property tree, video formats and video norms. Every member is extern with a
 * runtime-implemented body, so the CLR forwards each call to the COM object using its DispId and
 * marshaling attributes, and no managed logic runs here. The collection classes resolve string IDs
 * or paths to items, elements and interfaces, and expose COM enumeration for foreach. The GUIDs,
 * DispIds, parameter types and enum numbers must match the COM type library exactly, or calls
 * reach the wrong member or marshal wrongly.
 */
namespace ICImagingControl3 {
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Each delegate here copies the parameter list of one method of _IICImagingControlEvents, so a
    /// managed handler can be bound to that event; ComVisible(false) keeps these delegate types out
    /// of what COM sees.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IICImagingControlEvents_DeviceLostEventHandler();

    /// <summary>
    /// BufferIndex is the same int that ImageAvailable receives, passed through unchanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IICImagingControlEvents_ImageAvailableEventHandler([In] int BufferIndex);

    /// <summary>
    /// Mouse positions are 16-bit short here, unlike the int positions of the scroll events, so
    /// handlers must keep these exact types to match MouseDown.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IICImagingControlEvents_MouseDownEventHandler([In] int Button, [In] int Shift, [In] short XPos, [In] short YPos);

    [ComVisible(false)]
    public delegate void _IICImagingControlEvents_MouseMoveEventHandler([In] int Button, [In] int Shift, [In] short XPos, [In] short YPos);

    [ComVisible(false)]
    public delegate void _IICImagingControlEvents_MouseUpEventHandler([In] int Button, [In] int Shift, [In] short XPos, [In] short YPos);

    /// <summary>
    /// The scroll events carry int positions, not short, matching OnHScroll and OnVScroll.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IICImagingControlEvents_OnHScrollEventHandler([In] int XPos, [In] int YPos);

    [ComVisible(false)]
    public delegate void _IICImagingControlEvents_OnVScrollEventHandler([In] int XPos, [In] int YPos);

    /// <summary>
    /// Overlay arrives as a COM interface reference, and the two sample times arrive as doubles.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IICImagingControlEvents_OverlayUpdateEventHandler([In, MarshalAs(UnmanagedType.Interface)] OverlayBitmap Overlay, [In] double SampleStartTime, [In] double SampleEndTime);

    /// <summary>
    /// The interface is IDispatch-only, so COM raises events through IDispatch::Invoke keyed by
    /// DispId. Declaration order therefore has no effect: OverlayUpdate is declared last but has
    /// DispId 6. Only the DispIds and parameter types must match the source.
    /// </summary>
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("E0110BE7-EBF0-4612-B2F8-817194557DE9")]
    public interface _IICImagingControlEvents {
        /// <summary>
        /// Button and Shift arrive as raw ints with no enum mapping here; XPos and YPos are short.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        void MouseDown([In] int Button, [In] int Shift, [In] short XPos, [In] short YPos);
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MouseUp([In] int Button, [In] int Shift, [In] short XPos, [In] short YPos);
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void MouseMove([In] int Button, [In] int Shift, [In] short XPos, [In] short YPos);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(4)]
        void ImageAvailable([In] int BufferIndex);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        void DeviceLost();
        /// <summary>
        /// The scroll events use DispIds 7 and 8 and follow OverlayUpdate's 6 in numbering, not in
        /// declaration order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(7)]
        void OnHScroll([In] int XPos, [In] int YPos);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(8)]
        void OnVScroll([In] int XPos, [In] int YPos);
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OverlayUpdate([In, MarshalAs(UnmanagedType.Interface)] OverlayBitmap Overlay, [In] double SampleStartTime, [In] double SampleEndTime);
    }

    /// <summary>
    /// With ComImport, `new OverlayBitmapClass()` asks COM to create the object whose CLSID is this
    /// GUID. ClassInterfaceType.None means no class interface is generated, so callers reach
    /// members through IOverlayBitmap or OverlayBitmap.
    /// </summary>
    [ComImport]
    [Guid("E0110BE7-EBF0-4612-B2F8-817194557E15")]
    [ClassInterface(ClassInterfaceType.None)]
    public class OverlayBitmapClass : IOverlayBitmap, OverlayBitmap {
        /// <summary>
        /// The device context handle comes back as an int, and ReleaseDC takes that same int back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(4)]
        public virtual extern int GetDC();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        public virtual extern void ReleaseDC([In] int DC);
        /// <summary>
        /// Text is marshaled as a BSTR, and the int color is passed as-is with no conversion on the
        /// managed side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(10)]
        public virtual extern void DrawText([In] int TextForeColor, [In] int x, [In] int y, [In, MarshalAs(UnmanagedType.BStr)] string Text);
        /// <summary>
        /// A line runs from (XStart, YStart) to (XEnd, YEnd), with the color passed first, as in
        /// every draw call here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(11)]
        public virtual extern void DrawLine([In] int Color, [In] int XStart, [In] int YStart, [In] int XEnd, [In] int YEnd);
        /// <summary>
        /// The rectangle and ellipse calls all take two corners, (x0, y0) and (x1, y1), after the
        /// color, so filled and framed shapes share one argument layout.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(12)]
        public virtual extern void DrawSolidRect([In] int Color, [In] int x0, [In] int y0, [In] int x1, [In] int y1);
        /// <summary>
        /// Fill takes only a color and has no region arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(13)]
        public virtual extern void Fill([In] int Color);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(14)]
        public virtual extern void DrawFrameRect([In] int Color, [In] int x0, [In] int y0, [In] int x1, [In] int y1);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(15)]
        public virtual extern void DrawSolidEllipse([In] int Color, [In] int x0, [In] int y0, [In] int x1, [In] int y1);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(16)]
        public virtual extern void DrawFrameEllipse([In] int Color, [In] int x0, [In] int y0, [In] int x1, [In] int y1);
        /// <summary>
        /// DropOutColor and Enable are plain get/set dispatch properties; each access is a separate
        /// COM call, not a cached field.
        /// </summary>
        [DispId(1)]
        public virtual extern int DropOutColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(2)]
        public virtual extern bool Enable { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Font is the OLE font interface from stdole, so getting and setting it passes a COM
        /// reference rather than a System.Drawing font.
        /// </summary>
        [DispId(3)]
        public virtual extern stdole.IFont Font { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(6)]
        public virtual extern int FontBackColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(7)]
        public virtual extern bool FontTransparent { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(8)]
        public virtual extern bool FlipVertical { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// PathPosition has only a getter, so managed code can read it but cannot assign it.
        /// </summary>
        [DispId(17)]
        public virtual extern PathPositions PathPosition { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// ColorMode is read and written as an OverlayColorModes value, whose numbers must match
        /// the COM side.
        /// </summary>
        [DispId(18)]
        public virtual extern OverlayColorModes ColorMode { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    /// <summary>
    /// The values are explicit and listed out of numeric order. The numbers, not the declaration
    /// order, cross the COM boundary, so renumbering a member breaks the mapping.
    /// </summary>
    public enum OverlayColorModes {
        OVERLAY_COLORMODE_BESTFIT = 0,
        OVERLAY_COLORMODE_COLOR = 2,
        OVERLAY_COLORMODE_GRAYSCALE = 1
    }

    /// <summary>
    /// The values 0, 1, 2 and 4 are explicit, and the enum has no [Flags] attribute.
    /// </summary>
    public enum PathPositions {
        PATHPOSITION_DEVICE = 1,
        PATHPOSITION_DISPLAY = 4,
        PATHPOSITION_NONE = 0,
        PATHPOSITION_SINK = 2
    }

    /// <summary>
    /// DefaultMember names InterfaceID as the default member for late-bound access, such as
    /// reflection calls with an empty member name.
    /// </summary>
    [Guid("E0110BE7-EBF0-4612-B2F8-817194557F07")]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("InterfaceID")]
    [ComImport]
    public class VCDAbsoluteValuePropertyClass : IVCDAbsoluteValueProperty, VCDAbsoluteValueProperty {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        public virtual extern void Update();
        /// <summary>
        /// Value is a double here, whereas the range and map-strings classes use int values.
        /// </summary>
        [DispId(6)]
        public virtual extern double Value { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    [Guid("E0110BE7-EBF0-4612-B2F8-817194557F05")]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("InterfaceID")]
    [ComImport]
    public class VCDButtonPropertyClass : IVCDButtonProperty, VCDButtonProperty {
        /// <summary>
        /// Update has DispId 5 on every VCD property-interface class in this namespace, so all six
        /// dispatch it the same way.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Update();
        /// <summary>
        /// Push takes no arguments and returns nothing, so any result is only visible through other
        /// calls.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Push();
    }

    /// <summary>
    /// This class has the same members and DispIds 5 to 10 as VCDRangePropertyClass, differing only
    /// in GUID and interfaces.
    /// </summary>
    [Guid("E0110BE7-EBF0-4612-B2F8-817194557F06")]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("InterfaceID")]
    [ComImport]
    public class VCDMapStringsPropertyClass : IVCDMapStringsProperty, VCDMapStringsProperty {
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Update();
        [DispId(6)]
        public virtual extern int RangeMin { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(7)]
        public virtual extern int RangeMax { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(8)]
        public virtual extern int Value { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(9)]
        public virtual extern int Default { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(10)]
        public virtual extern int Delta { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    [Guid("E0110BE7-EBF0-4612-B2F8-817194557F14")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class VCDPropertyElementClass : IVCDPropertyElement, VCDPropertyElement, IEnumerable {
        /// <summary>
        /// DispId -4 is the standard COM new-enum ID. The custom marshaler wraps the returned
        /// IEnumVARIANT as an IEnumerator so foreach works, and each item arrives as an object that
        /// must be cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// The string is marshaled as a BSTR, and the result comes back as a COM interface
        /// reference.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern VCDPropertyInterface FindInterface([In, MarshalAs(UnmanagedType.BStr)] string InterfaceID);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(7)]
        public virtual extern void Update();
    }

    [Guid("E0110BE7-EBF0-4612-B2F8-817194557F13")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class VCDPropertyElementsClass : IVCDPropertyElements, VCDPropertyElements, IEnumerable {
        /// <summary>
        /// Enumeration uses the same -4 new-enum DispId and enumerator marshaler as the other
        /// collection classes here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// FindElement takes an element ID, while FindInterface takes an interface path, so the two
        /// lookups expect different string forms.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        public virtual extern VCDPropertyElement FindElement([In, MarshalAs(UnmanagedType.BStr)] string ElementID);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern VCDPropertyInterface FindInterface([In, MarshalAs(UnmanagedType.BStr)] string InterfacePath);
    }

    /// <summary>
    /// Apart from Update, this class declares no members of its own; callers reach everything else
    /// through IVCDPropertyInterface or VCDPropertyInterface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("InterfaceID")]
    [Guid("E0110BE7-EBF0-4612-B2F8-817194557F16")]
    [ComImport]
    public class VCDPropertyInterfaceClass : IVCDPropertyInterface, VCDPropertyInterface {
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Update();
    }

    /// <summary>
    /// Unlike the property-interface classes, the default member here is Name.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("Name")]
    [Guid("E0110BE7-EBF0-4612-B2F8-817194557F12")]
    [ComImport]
    public class VCDPropertyItemClass : IVCDPropertyItem, VCDPropertyItem {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(4)]
        public virtual extern void Update();
        /// <summary>
        /// pXmlStr is a ref BSTR, so the caller's string is sent in and replaced by the string COM
        /// hands back. FHidden hides this method in type-library browsers without changing how it
        /// is called.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void Save([MarshalAs(UnmanagedType.BStr)] ref string pXmlStr);
        /// <summary>
        /// Load takes the data string by value, so the caller's variable is unchanged. It is also
        /// hidden from type-library browsers.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void Load([MarshalAs(UnmanagedType.BStr)] string dataStr);
    }

    [ClassInterface(ClassInterfaceType.None)]
    [Guid("E0110BE7-EBF0-4612-B2F8-817194557F11")]
    [ComImport]
    public class VCDPropertyItemsClass : IVCDPropertyItems, VCDPropertyItems, IEnumerable {
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(-4)]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Add is hidden from browsers and takes the item as a COM interface reference.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void Add([MarshalAs(UnmanagedType.Interface), In] VCDPropertyItem pItem);
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Update();
        /// <summary>
        /// Save returns the collection's state as a BSTR string, and Load below accepts a string
        /// back, so the two form a persist-and-restore pair.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern string Save();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.BStr)] string LoadString);
        /// <summary>
        /// C# cannot declare a named property with a parameter, so the COM indexed property
        /// Supported appears as this SpecialName getter and is called as get_Supported(name).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName]
        [DispId(6)]
        public virtual extern bool get_Supported([In, MarshalAs(UnmanagedType.BStr)] string ItemName);
        /// <summary>
        /// FindItem searches by item ID, while FindElement and FindInterface below take paths.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(7)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VCDPropertyItem FindItem([In, MarshalAs(UnmanagedType.BStr)] string ItemID);
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern VCDPropertyElement FindElement([In, MarshalAs(UnmanagedType.BStr)] string ElementPath);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(9)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern VCDPropertyInterface FindInterface([In, MarshalAs(UnmanagedType.BStr)] string InterfacePath);
    }

    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("InterfaceID")]
    [Guid("E0110BE7-EBF0-4612-B2F8-817194557F03")]
    [ComImport]
    public class VCDRangePropertyClass : IVCDRangeProperty, VCDRangeProperty {
        /// <summary>
        /// Update keeps DispId 5 here as well, and the range members use DispIds 6 to 10.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        public virtual extern void Update();
        /// <summary>
        /// RangeMin, RangeMax, Default and Delta are read-only ints; only Value has a setter, and
        /// the managed side checks none of them against each other.
        /// </summary>
        [DispId(6)]
        public virtual extern int RangeMin { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(7)]
        public virtual extern int RangeMax { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(8)]
        public virtual extern int Value { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(9)]
        public virtual extern int Default { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(10)]
        public virtual extern int Delta { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    [DefaultMember("InterfaceID")]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("E0110BE7-EBF0-4612-B2F8-817194557F04")]
    [ComImport]
    public class VCDSwitchPropertyClass : IVCDSwitchProperty, VCDSwitchProperty {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        public virtual extern void Update();
        /// <summary>
        /// Available has DispId 3 and no setter, while Switch has DispId 6 and can be written.
        /// </summary>
        [DispId(3)]
        public virtual extern bool Available { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(6)]
        public virtual extern bool Switch { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }

    /// <summary>
    /// The class can be enumerated with foreach or read by index through the default indexer, and
    /// each read is a COM call.
    /// </summary>
    [Guid("E0110BE7-EBF0-4612-B2F8-817194557E05")]
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    public class VideoFormatsClass : IVideoFormats, VideoFormats, IEnumerable {
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// FindIndex maps a format string to an int, the same type the indexer takes.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int FindIndex([In, MarshalAs(UnmanagedType.BStr)] string VideoFormatString);
        /// <summary>
        /// DispId 0 is the standard COM default-value ID, so this indexer is the object's default
        /// member.
        /// </summary>
        [DispId(0)]
        public virtual extern VideoFormat this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    /// <summary>
    /// VideoNormsClass has the same shape as VideoFormatsClass: enumerator, FindIndex, a DispId 0
    /// indexer and Count.
    /// </summary>
    [Guid("E0110BE7-EBF0-4612-B2F8-817194557E09")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class VideoNormsClass : IVideoNorms, VideoNorms, IEnumerable {
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// The lookup string here is named DeviceName, but it is still marshaled as a BSTR and
        /// returns an int index.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int FindIndex([In, MarshalAs(UnmanagedType.BStr)] string DeviceName);
        [DispId(0)]
        public virtual extern VideoNorm this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }
}
