/*
 * Declares, for .NET COM interop, the interfaces and coclasses of a video capture and imaging
 * component library, so managed code can call its native objects through runtime-generated
 * wrappers; no member here has a managed body. The declarations fall into a few groups: indexed
 * collections (video formats, video norms, input channels, stream containers, image buffers), a
 * bitmap overlay drawing surface, an image buffer with lock and save operations, a media stream
 * sink, and a device property tree. In that tree, items are looked up by ID, elements by path and
 * typed interfaces (range, switch, button, absolute value, mapped strings) by interface path, and
 * each level has its own Update method. Because none of these interfaces sets an InterfaceType,
 * they default to dual, so slot order follows declaration order and members must not be reordered,
 * removed or inserted.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ICImagingControl3
{
    #region Helper Interfaces

    /// <summary>
    /// The Guid is the interface ID the runtime passes to QueryInterface when a wrapper is cast to
    /// this type; the type library flags and every DispId must match the native definition or
    /// late-bound and early-bound calls will reach the wrong member.
    /// </summary>
    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E04"), TypeLibType((short)0x1040)]
    public interface IVideoFormats : System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM; the custom marshaler wraps the native
        /// IEnumVARIANT as a managed IEnumerator so foreach works. It is redeclared with new
        /// because the IEnumerable base adds no COM slots, so without it the collection could not
        /// be enumerated through this interface.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// The search string goes to native code as a BSTR, and the result comes back as a 32-bit
        /// int.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int FindIndex(
            [In, MarshalAs(UnmanagedType.BStr)] string VideoFormatString);

        /// <summary>
        /// DispId 0 is DISPID_VALUE, which makes this read-only indexer the default member for
        /// late-bound callers such as scripting clients.
        /// </summary>
        [DispId(0)]
        VideoFormat this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        /// <summary>
        /// Read-only; there is no setter, so the collection size is controlled entirely by the
        /// native object.
        /// </summary>
        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    /// <summary>
    /// Same shape and DispIds as IVideoFormats (enumerator, FindIndex, indexer, Count) but with its
    /// own interface ID and VideoNorm elements; the FindIndex parameter keeps its name DeviceName.
    /// </summary>
    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E08"), TypeLibType((short)0x1040)]
    public interface IVideoNorms : System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int FindIndex(
            [In, MarshalAs(UnmanagedType.BStr)] string DeviceName);

        [DispId(0)]
        VideoNorm this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    // ICImagingControl3.IOverlayBitmap
    [ComImport(), Guid("E0110BE7-EBF0-4612-B2F8-817194557E14"), TypeLibType((short)0x1040)]

    public interface IOverlayBitmap
    {
        /// <summary>
        /// The device context comes back as a 32-bit int, the same type ReleaseDC takes, so a
        /// handle obtained here can be passed straight back to ReleaseDC.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        int GetDC();

        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ReleaseDC(
            [In] int DC);

        /// <summary>
        /// Colors throughout this interface are plain 32-bit ints, and the text is marshalled as a
        /// BSTR; x and y are integer coordinates.
        /// </summary>
        [DispId(10)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void DrawText(
            [In] int TextForeColor,
            [In] int x,
            [In] int y,
            [In, MarshalAs(UnmanagedType.BStr)] string Text);

        /// <summary>
        /// Start and end points are passed as four separate ints rather than point structures,
        /// keeping the signature automation-compatible.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void DrawLine(
            [In] int Color,
            [In] int XStart,
            [In] int YStart,
            [In] int XEnd,
            [In] int YEnd);

        /// <summary>
        /// The rectangle is given by two corners, (x0, y0) and (x1, y1), as separate int arguments;
        /// DrawFrameRect, DrawSolidEllipse and DrawFrameEllipse take the same five-argument layout.
        /// </summary>
        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void DrawSolidRect(
            [In] int Color,
            [In] int x0,
            [In] int y0,
            [In] int x1,
            [In] int y1);

        /// <summary>
        /// Takes only a color, with no coordinates, so it applies to the whole overlay surface.
        /// </summary>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Fill(
            [In] int Color);

        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void DrawFrameRect(
            [In] int Color,
            [In] int x0,
            [In] int y0,
            [In] int x1,
            [In] int y1);

        [DispId(15)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void DrawSolidEllipse(
            [In] int Color,
            [In] int x0,
            [In] int y0,
            [In] int x1,
            [In] int y1);

        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void DrawFrameEllipse(
            [In] int Color,
            [In] int x0,
            [In] int y0,
            [In] int x1,
            [In] int y1);

        /// <summary>
        /// A get/set int color property, stored on the native side like every other property here.
        /// </summary>
        [DispId(1)]
        int DropOutColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(2)]
        bool Enable { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        /// <summary>
        /// Uses the OLE font interface from the stdole interop assembly, so callers need a
        /// stdole.IFont rather than a System.Drawing font.
        /// </summary>
        [DispId(3)]
        stdole.IFont Font { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(6)]
        int FontBackColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(7)]
        bool FontTransparent { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(8)]
        bool FlipVertical { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        /// <summary>
        /// Read-only, unlike the other overlay settings; it has no setter.
        /// </summary>
        [DispId(17)]
        PathPositions PathPosition { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        /// <summary>
        /// The only enum-typed settable property on the overlay; its values come from
        /// OverlayColorModes.
        /// </summary>
        [DispId(18)]
        OverlayColorModes ColorMode { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
    }

    // ICImagingControl3.IVCDAbsoluteValueProperty
    [ComImport(), Guid("99B44940-BFE1-4083-ADA1-BE703F4B8E08"), DefaultMember("InterfaceID"), TypeLibType((short)0x1040)]

    public interface IVCDAbsoluteValueProperty : IVCDPropertyInterface
    {
        /// <summary>
        /// Redeclared with new and the same DispId 5 as the base IVCDPropertyInterface.Update, so
        /// that this interface has its own slot for it while late-bound calls still resolve to the
        /// same dispatch member.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void Update();

        /// <summary>
        /// A double, unlike the int Value of IVCDRangeProperty, and it has both a getter and a
        /// setter.
        /// </summary>
        [DispId(6)]
        double Value { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
    }

    // ICImagingControl3.IVCDButtonProperty
    [ComImport(), DefaultMember("InterfaceID"), TypeLibType((short)0x1040), Guid("99B44940-BFE1-4083-ADA1-BE703F4B8E05")]

    public interface IVCDButtonProperty : IVCDPropertyInterface
    {
        /// <summary>
        /// Same redeclaration of the base Update with DispId 5, for the same slot reason as in
        /// IVCDAbsoluteValueProperty.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void Update();

        /// <summary>
        /// Takes no arguments and returns nothing.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Push();
    }
    // ICImagingControl3.IVCDMapStringsProperty
    [ComImport(), Guid("99B44940-BFE1-4083-ADA1-BE703F4B8E06"), DefaultMember("InterfaceID"), TypeLibType((short)0x1040)]

    public interface IVCDMapStringsProperty : IVCDRangeProperty
    {
        /// <summary>
        /// Derives from IVCDRangeProperty but redeclares only Update, again with DispId 5.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void Update();
    }

    // ICImagingControl3.IVCDPropertyElement
    [ComImport(), Guid("99B44938-BFE1-4083-ADA1-BE703F4B8E03"), TypeLibType((short)0x1040)]

    public interface IVCDPropertyElement : System.Collections.IEnumerable
    {
        /// <summary>
        /// Standard DISPID_NEWENUM enumerator, marshalled to IEnumerator the same way as in the
        /// video collections.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// The returned pointer is marshalled as a COM interface and wrapped in a runtime callable
        /// wrapper typed as VCDPropertyInterface; callers cast it to the specific interface they
        /// need, which triggers a QueryInterface.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VCDPropertyInterface FindInterface(
            [In, MarshalAs(UnmanagedType.BStr)] string InterfaceID);

        /// <summary>
        /// Unlike the typed property interfaces, the element's Update has DispId 7, not 5.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Update();
    }

    // ICImagingControl3.IVCDPropertyElements
    [ComImport(), Guid("99B44938-BFE1-4083-ADA1-BE703F4B8E02"), TypeLibType((short)0x1040)]

    public interface IVCDPropertyElements : System.Collections.IEnumerable
    {
        /// <summary>
        /// Enumerates the elements with the same enumerator marshaling as the other collections.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Looks up a single element by its ID string, marshalled as a BSTR; the result is a
        /// wrapped COM interface.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VCDPropertyElement FindElement(
            [In, MarshalAs(UnmanagedType.BStr)] string ElementID);

        /// <summary>
        /// Lookup by interface path rather than by element ID, returning the generic interface type
        /// that callers then cast.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VCDPropertyInterface FindInterface(
            [In, MarshalAs(UnmanagedType.BStr)] string InterfacePath);
    }

    // ICImagingControl3.IVCDPropertyInterface
    [ComImport(), DefaultMember("InterfaceID"), Guid("99B44938-BFE1-4083-ADA1-BE703F4B8E05"), TypeLibType((short)0x1040)]

    public interface IVCDPropertyInterface
    {
        /// <summary>
        /// Root interface of the typed property interfaces; each one derived from it redeclares
        /// this member with new and the same DispId 5.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Update();
    }
    // ICImagingControl3.IVCDPropertyItem
    [ComImport(), Guid("99B44938-BFE1-4083-ADA1-BE703F4B8E01"), TypeLibType((short)0x1040), DefaultMember("Name")]

    public interface IVCDPropertyItem
    {
        /// <summary>
        /// On the item this Update has DispId 4, so the DispIds of the Update methods differ
        /// between items, elements, collections and typed interfaces.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Update();

        /// <summary>
        /// Hidden from type library browsers. The string is passed by reference as a BSTR, so the
        /// native side can replace it and the caller sees the new string after the call.
        /// </summary>
        [DispId(5), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Save(
            [MarshalAs(UnmanagedType.BStr)] ref string pXmlStr);

        /// <summary>
        /// Also hidden; unlike Save it takes its string by value, with no In attribute.
        /// </summary>
        [DispId(6), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Load(
            [MarshalAs(UnmanagedType.BStr)] string dataStr);
    }

    // ICImagingControl3.IVCDPropertyItems
    [ComImport(), TypeLibType((short)0x1040), Guid("99B44938-BFE1-4083-ADA1-BE703F4B8E00")]

    public interface IVCDPropertyItems : System.Collections.IEnumerable
    {
        /// <summary>
        /// Enumerator over the items, marshalled from IEnumVARIANT like the other collections.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();

        /// <summary>
        /// Hidden from type library browsers; takes an item as a COM interface pointer.
        /// </summary>
        [DispId(2), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Add(
            [In, MarshalAs(UnmanagedType.Interface)] VCDPropertyItem pItem);

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Update();

        /// <summary>
        /// Returns a BSTR string and, unlike IVCDPropertyItem.Save, takes no arguments.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Save();

        /// <summary>
        /// Takes a single BSTR input string and returns nothing.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Load(
            [In, MarshalAs(UnmanagedType.BStr)] string LoadString);

        /// <summary>
        /// Declared as a plain method named with a get_ prefix because C# cannot declare a named
        /// property that takes a parameter; it answers a yes/no question per item name.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool get_Supported(
            [In, MarshalAs(UnmanagedType.BStr)] string ItemName);

        /// <summary>
        /// The top of the lookup chain: find an item by ID here, then use FindElement or
        /// FindInterface to go deeper, each call returning a new wrapped COM object.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VCDPropertyItem FindItem(
            [In, MarshalAs(UnmanagedType.BStr)] string ItemID);

        /// <summary>
        /// Takes a path string, whereas IVCDPropertyElements.FindElement takes only an element ID.
        /// </summary>
        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VCDPropertyElement FindElement(
            [In, MarshalAs(UnmanagedType.BStr)] string ElementPath);

        /// <summary>
        /// Resolves an interface path directly from the collection, skipping the separate item and
        /// element lookups.
        /// </summary>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        VCDPropertyInterface FindInterface(
            [In, MarshalAs(UnmanagedType.BStr)] string InterfacePath);
    }

    // ICImagingControl3.IVCDRangeProperty
    [ComImport(), Guid("99B44940-BFE1-4083-ADA1-BE703F4B8E03"), DefaultMember("InterfaceID"), TypeLibType((short)0x1040)]

    public interface IVCDRangeProperty : IVCDPropertyInterface
    {
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void Update();

        /// <summary>
        /// RangeMin, RangeMax, Default and Delta are read-only ints; only Value can be set.
        /// </summary>
        [DispId(6)]
        int RangeMin { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(7)]
        int RangeMax { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        /// <summary>
        /// The one writable member of the range interface, as a 32-bit int.
        /// </summary>
        [DispId(8)]
        int Value { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        /// <summary>
        /// Read-only int, separate from Value.
        /// </summary>
        [DispId(9)]
        int Default { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        /// <summary>
        /// Read-only int; with RangeMin and RangeMax it gives the step between allowed values.
        /// </summary>
        [DispId(10)]
        int Delta { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    // ICImagingControl3.IVCDSwitchProperty
    [ComImport(), DefaultMember("InterfaceID"), Guid("99B44940-BFE1-4083-ADA1-BE703F4B8E04"), TypeLibType((short)0x1040)]

    public interface IVCDSwitchProperty : IVCDPropertyInterface
    {
        /// <summary>
        /// Redeclared with new and DispId 5, like the other typed interfaces.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        new void Update();

        /// <summary>
        /// Read-only and has DispId 3, lower than the inherited Update's 5.
        /// </summary>
        [DispId(3)]
        bool Available { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        /// <summary>
        /// The writable boolean of this interface, with DispId 6.
        /// </summary>
        [DispId(6)]
        bool Switch { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
    }
    #endregion

    #region Object Classes

    /// <summary>
    /// A ComImport class with a Guid, so new ImageBufferClass() asks COM to create the object with
    /// that class ID. ClassInterface None means no automatic class interface is generated, and each
    /// extern virtual member is bound by the runtime to the native object.
    /// </summary>
    [ComImport(), ClassInterface(ClassInterfaceType.None), Guid("E0110BE7-EBF0-4612-B2F8-817194557DFB")]
    public class ImageBufferClass : IImageBuffer, ImageBuffer
    {
        /// <summary>
        /// The filename is marshalled as a BSTR.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SaveImage([In, MarshalAs(UnmanagedType.BStr)] string Filename);

        /// <summary>
        /// MarshalAs Struct on an object return means the native VARIANT is converted to a managed
        /// object, whose runtime type depends on what the VARIANT holds.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetImageData();

        /// <summary>
        /// The VARIANT goes by reference, so the native side can change or clear it and the
        /// caller's variable reflects that afterwards; it has the same object-as-VARIANT marshaling
        /// as GetImageData's return.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ReleaseImageData([In, MarshalAs(UnmanagedType.Struct)] ref object Buffer);

        /// <summary>
        /// The result is a 32-bit int, unlike ImageDataPtr, which is a 64-bit long.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int GetDib();

        /// <summary>
        /// Lock, Unlock and ForceUnlock all take no arguments; Locked and WasLockedFlag report lock
        /// state as read-only booleans.
        /// </summary>
        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Lock();

        [DispId(8)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void Unlock();

        [DispId(9)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ForceUnlock();

        /// <summary>
        /// The second argument, named qualitiy, is a plain int passed by value.
        /// </summary>
        [DispId(13)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SaveAsJpeg([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In] int qualitiy);

        /// <summary>
        /// The color format argument is an enum value passed by value.
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void SaveAsBitmap([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In] ICImagingControlColorformats Colorformat);

        /// <summary>
        /// Together with PixelPerLine this gives the frame size; for example 480 lines of 640
        /// pixels each is 307200 pixels.
        /// </summary>
        [DispId(1)]
        public virtual extern int Lines { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(6)]
        public virtual extern int PixelPerLine { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(10)]
        public virtual extern bool Locked { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        /// <summary>
        /// SampleStartTime and SampleEndTime are read-only doubles.
        /// </summary>
        [DispId(11)]
        public virtual extern double SampleStartTime { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(12)]
        public virtual extern double SampleEndTime { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(15)]
        public virtual extern int Index { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(16)]
        public virtual extern bool WasLockedFlag { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(17)]
        public virtual extern FrameType FrameType { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        /// <summary>
        /// A 64-bit long, so on a 64-bit process it can carry a full address, which the int
        /// returned by GetDib cannot.
        /// </summary>
        [DispId(18)]
        public virtual extern long ImageDataPtr { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    /// <summary>
    /// Creatable COM class for the buffer collection; enumeration, the DispId 0 indexer and Count
    /// follow the same pattern as the other collections.
    /// </summary>
    [ComImport(), ClassInterface(ClassInterfaceType.None), Guid("E0110BE7-EBF0-4612-B2F8-817194557DFD")]
    public class ImageBuffersClass : IImageBuffers, ImageBuffers, System.Collections.IEnumerable
    {
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();

        [DispId(0)]
        public virtual extern ImageBuffer this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        /// <summary>
        /// Read-only int, separate from Count; its getter is bound by the runtime like every other
        /// member here.
        /// </summary>
        [DispId(2)]
        public virtual extern int CurrentIndex { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    /// <summary>
    /// COM class for input channels: enumerator, FindIndex by name, DispId 0 indexer and Count,
    /// matching the interface-only collections above.
    /// </summary>
    [ComImport(), ClassInterface(ClassInterfaceType.None), Guid("E0110BE7-EBF0-4612-B2F8-817194557E0D")]
    public class InputChannelsClass : IInputChannels, InputChannels, System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int FindIndex(
            [In, MarshalAs(UnmanagedType.BStr)] string DeviceName);

        [DispId(0)]
        public virtual extern InputChannel this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    /// <summary>
    /// COM class for stream containers with the same collection shape; FindIndex takes a container
    /// name as a BSTR.
    /// </summary>
    [ComImport(), ClassInterface(ClassInterfaceType.None), Guid("E0110BE7-EBF0-4612-B2F8-817194557E1F")]
    public class MediaStreamContainersClass : IMediaStreamContainers, MediaStreamContainers, System.Collections.IEnumerable
    {
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern int FindIndex(
            [In, MarshalAs(UnmanagedType.BStr)] string ContainerName);

        [DispId(0)]
        public virtual extern MediaStreamContainer this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }
    }

    /// <summary>
    /// ComConversionLoss marks that some information from the type library could not be represented
    /// in these metadata. DefaultMember makes SinkType the default member for reflection and late
    /// binding.
    /// </summary>
    [ComImport(), ClassInterface(ClassInterfaceType.None), Guid("E0110BE7-EBF0-4612-B2F8-817194557E19"), ComConversionLoss, TypeLibType((short)2), DefaultMember("SinkType")]
    public class MediaStreamSinkClass : IMediaStreamSink, MediaStreamSink, IBaseSink
    {
        /// <summary>
        /// The public Attach and the explicit IBaseSink.Attach are both runtime-bound; a call
        /// through an IBaseSink reference goes to the explicit one, while a call on the class goes
        /// here. Both take a raw IntPtr with no marshaling.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(2)]
        public virtual extern void Attach([In] IntPtr pAttachTarget);

        /// <summary>
        /// The explicit implementation has no DispId attribute, unlike the public Attach.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        extern void IBaseSink.Attach([In] IntPtr pAttachTarget);

        /// <summary>
        /// DispId 0, the default value member, and read-only.
        /// </summary>
        [DispId(0)]
        public virtual extern BaseSinkTypes SinkType { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        /// <summary>
        /// A get/set boolean, so callers change this state by assigning the property rather than by
        /// calling a method.
        /// </summary>
        [DispId(1)]
        public virtual extern bool SinkModeRunning { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        /// <summary>
        /// A BSTR string property with a getter and a setter.
        /// </summary>
        [DispId(3)]
        public virtual extern string Filename { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        /// <summary>
        /// Both StreamContainer and Codec are get/set properties that take COM object wrappers.
        /// </summary>
        [DispId(4)]
        public virtual extern MediaStreamContainer StreamContainer { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        [DispId(5)]
        public virtual extern AviCompressor Codec { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        /// <summary>
        /// Read-only: callers get the collection object but cannot replace it.
        /// </summary>
        [DispId(6)]
        public virtual extern FrameFilters FrameFilters { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; }

        /// <summary>
        /// A get/set boolean with DispId 7, the highest in this class.
        /// </summary>
        [DispId(7)]
        public virtual extern bool FrameTimeCorrection { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
    }

    #endregion
}
