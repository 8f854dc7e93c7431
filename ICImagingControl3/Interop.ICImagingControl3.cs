/*
 * Bridges a COM imaging control to .NET code. Runtime-callable wrappers for its devices, frame
 * rates, AVI compressors, string collections and sinks dispatch every member straight to the
 * underlying COM object, while an event sink helper receives the control's event calls and
 * forwards each one to a .NET delegate. Enums carry the constant sets the COM type library
 * exposes. None of the wrapper classes holds managed state; the only shared state is the sink
 * helper's delegate fields, which stay null until a subscriber assigns them.
 */
namespace ICImagingControl3 {
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _IICImagingControlEvents_SinkHelper : _IICImagingControlEvents {
        /// <summary>
        /// One public delegate field per event. Each starts null, and an event whose field is still
        /// null is dropped without error.
        /// </summary>
        public _IICImagingControlEvents_OverlayUpdateEventHandler m_OverlayUpdateDelegate;
        
        public _IICImagingControlEvents_OnVScrollEventHandler m_OnVScrollDelegate;
        
        public _IICImagingControlEvents_OnHScrollEventHandler m_OnHScrollDelegate;
        
        public _IICImagingControlEvents_DeviceLostEventHandler m_DeviceLostDelegate;
        
        public _IICImagingControlEvents_ImageAvailableEventHandler m_ImageAvailableDelegate;
        
        public _IICImagingControlEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        
        public _IICImagingControlEvents_MouseUpEventHandler m_MouseUpDelegate;
        
        public _IICImagingControlEvents_MouseDownEventHandler m_MouseDownDelegate;
        
        /// <summary>
        /// Starts at zero in the constructor, and nothing in this class changes it afterwards.
        /// </summary>
        public int m_dwCookie;
        
        public void OverlayUpdate(
                    OverlayBitmap overlayBitmap, 
                    double startTime, 
                    double endTime) {
            // The null check is what makes an unsubscribed event a no-op rather than a
            // NullReferenceException raised back into the COM caller. The same check-then-invoke
            // shape repeats in every event method below.
            if ((m_OverlayUpdateDelegate != null)) {
                m_OverlayUpdateDelegate(overlayBitmap, startTime, endTime);
                // The return only ends the method early; there is no code after the if block, so
                // removing it changes nothing.
                return;
            }
        }
        
        public void OnVScroll(
                    int code, 
                    int position) {
            if ((m_OnVScrollDelegate != null)) {
                m_OnVScrollDelegate(code, position);
                return;
            }
        }
        
        public void OnHScroll(
                    int code, 
                    int position) {
            if ((m_OnHScrollDelegate != null)) {
                m_OnHScrollDelegate(code, position);
                return;
            }
        }
        
        public void DeviceLost() {
            if ((m_DeviceLostDelegate != null)) {
                m_DeviceLostDelegate();
                return;
            }
        }
        
        /// <summary>
        /// Passes the buffer index through unchanged. What range it falls in is decided by the COM
        /// control, not checked here.
        /// </summary>
        public void ImageAvailable(int bufferIndex) {
            if ((m_ImageAvailableDelegate != null)) {
                m_ImageAvailableDelegate(bufferIndex);
                return;
            }
        }
        
        /// <summary>
        /// Coordinates arrive as 16-bit values, so a subscriber sees positions only within short's
        /// range of -32768 to 32767. The button and shift arguments are forwarded as raw ints
        /// without being converted to .NET mouse or key enums.
        /// </summary>
        public void MouseMove(
                    int button, 
                    int shift, 
                    short xPos, 
                    short yPos) {
            if ((m_MouseMoveDelegate != null)) {
                m_MouseMoveDelegate(button, shift, xPos, yPos);
                return;
            }
        }
        
        public void MouseUp(
                    int button, 
                    int shift, 
                    short xPos, 
                    short yPos) {
            if ((m_MouseUpDelegate != null)) {
                m_MouseUpDelegate(button, shift, xPos, yPos);
                return;
            }
        }
        
        public void MouseDown(
                    int button, 
                    int shift, 
                    short xPos, 
                    short yPos) {
            if ((m_MouseDownDelegate != null)) {
                m_MouseDownDelegate(button, shift, xPos, yPos);
                return;
            }
        }
        
        /// <summary>
        /// Explicitly resets every field to its default, which the runtime already does, so a new
        /// sink forwards nothing until a delegate is assigned.
        /// </summary>
        internal _IICImagingControlEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_OverlayUpdateDelegate = null;
            this.m_OnVScrollDelegate = null;
            this.m_OnHScrollDelegate = null;
            this.m_DeviceLostDelegate = null;
            this.m_ImageAvailableDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseUpDelegate = null;
            this.m_MouseDownDelegate = null;
        }
    }
    
    /// <summary>
    /// Numbering starts at 1, so default(AbsDimFunction), which is 0, matches no named member.
    /// Check for that if a value can be uninitialised.
    /// </summary>
    public enum AbsDimFunction {
        
        eAbsDimFunc_Linear = 1,
        
        eAbsDimFunc_Log = 2,
        
        eAbsDimFunc_Other = 3,
    }
    
    /// <summary>
    /// ComImport makes the runtime create and call the COM object with this GUID; creating the
    /// class with new activates that object. Every extern member marked InternalCall has no managed
    /// body and is routed by the runtime to the COM implementation.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("E0110BE7-EBF0-4612-B2F8-817194557E0F")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AviCompressorClass : IAviCompressor, AviCompressor {
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-522)]
        public virtual extern void ShowPropertyPage();
        
        /// <summary>
        /// Declared as a plain method, but with SpecialName it acts as the getter half of a
        /// property. The value comes back marshalled from a COM VARIANT into an object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(-521)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object get_CompressorData();
        
        /// <summary>
        /// Shares its dispatch id with the getter above and with the explicit interface property
        /// below, so all three reach the same COM property. The data goes in as a VARIANT passed by
        /// reference.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [System.Runtime.InteropServices.DispIdAttribute(-521)]
        public virtual extern void set_CompressorData(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Data);
        
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern string Name {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern bool PropertyPageAvailable {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern int CompressorDataSize {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Explicit implementation that exposes only a getter through IAviCompressor. Callers
        /// holding the class type use get_CompressorData and set_CompressorData instead.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-521)]
        extern object IAviCompressor.CompressorData {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
    }
    
    /// <summary>
    /// Indexed collection of compressors. Count, the indexer and FindIndex all query the COM object
    /// on each call, so nothing is cached between calls.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("E0110BE7-EBF0-4612-B2F8-817194557E11")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AviCompressorsClass : IAviCompressors, AviCompressors, System.Collections.IEnumerable {
        
        /// <summary>
        /// Dispatch id -4 is COM's standard new-enumerator id. The custom marshaler turns the COM
        /// IEnumVARIANT into a .NET IEnumerator, which is what lets foreach work over this
        /// collection.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// The name is sent as a BSTR and the lookup runs inside the COM object. What it returns
        /// when nothing matches is defined there, not here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern int FindIndex(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DeviceName);
        
        /// <summary>
        /// Dispatch id 0 makes this the collection's default member, so late-bound callers reach it
        /// without naming it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        public virtual extern AviCompressor this[int Index] {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern int Count {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
    }
    
    /// <summary>
    /// Unlike the other collections, this one exposes no indexer or Count, only enumeration and
    /// FindItem.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("E0110BE7-EBF0-4612-B2F8-817194557F01")]
    public class BSTRCollectionClass : IBSTRCollection, BSTRCollection, System.Collections.IEnumerable {
        
        /// <summary>
        /// Enumerates through the same IEnumVARIANT-to-IEnumerator marshaler as the other
        /// collections.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// The string is marshalled as a BSTR, and the int result comes straight from the COM
        /// implementation.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern int FindItem(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Item);
    }
    
    /// <summary>
    /// DefaultMember names SinkType, which also holds dispatch id 0, as the default member for
    /// reflection and late binding. ComConversionLoss marks that some type information could not be
    /// expressed in .NET, visible here in Attach's raw pointer parameter.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("99B44937-BFE0-4083-ADA1-BE703F4B8E2A")]
    [System.Runtime.InteropServices.ComConversionLossAttribute()]
    [System.Reflection.DefaultMemberAttribute("SinkType")]
    public class BaseSinkClass : IBaseSink, BaseSink {
        
        /// <summary>
        /// Takes an untyped IntPtr, so the runtime applies no marshalling or lifetime management to
        /// the target. The caller must supply a pointer valid for the COM object's use.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern void Attach([System.Runtime.InteropServices.InAttribute()] System.IntPtr pAttachTarget);
        
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        public virtual extern BaseSinkTypes SinkType {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// The only member of this class with a setter, so assigning it changes the COM object's
        /// running state directly.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern bool SinkModeRunning {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
    }
    
    /// <summary>
    /// Each value has two names, the upper-case form and the mixed-case form, which are
    /// interchangeable: 1 and 2 each appear twice. Enum.GetName on a value may return either alias.
    /// </summary>
    public enum BaseSinkTypes {
        
        BASESINKTYPE_FRAMEHANDLERSINK = 1,
        
        BASESINKTYPE_MEDIASTREAMSINK = 2,
        
        BaseSinkTypeFrameHandler = 1,
        
        BaseSinkTypeMediaStream = 2,
    }
    
    /// <summary>
    /// Selects the demosaicing algorithm; the values run 0 to 2 in order of increasing
    /// interpolation effort, from nearest colour through bilinear to edge sensing.
    /// </summary>
    public enum DeBayerModes {
        
        DEBAYER_NEARESTCOLOR = 0,
        
        DEBAYER_BILINEAR = 1,
        
        DEBAYER_EDGESENSING = 2,
    }
    
    /// <summary>
    /// Names the colour order the Bayer mosaic starts with. The value must match the sensor's
    /// layout, or red and blue come out swapped or shifted.
    /// </summary>
    public enum DeBayerStartPatterns {
        
        DEBAYERPATTERN_BG = 0,
        
        DEBAYERPATTERN_GB = 1,
        
        DEBAYERPATTERN_GR = 2,
        
        DEBAYERPATTERN_RG = 3,
    }
    
    /// <summary>
    /// Wraps a single video device, whose name and serial number are read from the COM object on
    /// every access.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("E0110BE7-EBF0-4612-B2F8-817194557DFF")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class DeviceClass : IDevice, Device {
        
        /// <summary>
        /// Returns the serial number through the out parameter and reports a separate bool. Read
        /// the string only after checking that result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-523)]
        public virtual extern bool GetSerialNumber(
                    [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string SerialNumber);
        
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern string Name {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
    }
    
    /// <summary>
    /// Frame-rate collection whose items are floats rather than objects, so the indexer yields
    /// rates directly.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("E0110BE7-EBF0-4612-B2F8-817194557E13")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class DeviceFrameRatesClass : IDeviceFrameRates, DeviceFrameRates, System.Collections.IEnumerable {
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Searches for a float value. Because the comparison happens inside the COM object,
        /// whether a rate that is only close counts as a match depends on that implementation.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern int FindIndex(
                    [System.Runtime.InteropServices.InAttribute()] float ValueToFind);
        
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        public virtual extern float this[int Index] {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern int Count {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
    }
    
    /// <summary>
    /// Collection of available devices with the same layout as the compressor collection:
    /// enumerator, name lookup, default indexer and Count.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.GuidAttribute("E0110BE7-EBF0-4612-B2F8-817194557E01")]
    public class DevicesClass : IDevices, Devices, System.Collections.IEnumerable {
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler" +
            ", CustomMarshalers, Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern int FindIndex(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DeviceName);
        
        /// <summary>
        /// Returns the Device interface, whose calls also go through COM.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        public virtual extern Device this[int Index] {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern int Count {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
    }
    
    /// <summary>
    /// The values are not contiguous, and the declaration order differs from the numeric order:
    /// fast forward, 4300, is declared after rewind, 4301. Compare against named members instead of
    /// relying on ranges or arithmetic.
    /// </summary>
    public enum ExternalTransportModes {
        
        ET_MODE_PLAY = 4296,
        
        ET_MODE_STOP = 4297,
        
        ET_MODE_FREEZE = 4298,
        
        ET_MODE_REWIND = 4301,
        
        ET_MODE_FASTFORWARD = 4300,
        
        ET_MODE_RECORD = 4302,
        
        ET_MODE_RECORD_STROBE = 4303,
        
        ET_MODE_STEP_FWD = 4304,
        
        ET_MODE_STEP_REV = 4905,
    }
}
