/*
 * Wraps a COM imaging control in a Windows Forms AxHost so managed code can read and write its
 * properties, call its methods and receive its events. AttachInterfaces stores the control's
 * interface in ocx. Every property accessor and method then checks ocx for null: if it is null, it
 * throws InvalidActiveXStateException naming the member and the kind of access; otherwise it
 * forwards the call unchanged. CreateSink registers an event multicaster through a connection
 * point cookie, and DetachSink disconnects it. Public events keep their handlers in private
 * delegate fields that are changed under a lock on the instance, and the internal RaiseOn methods
 * invoke those delegates whenever they hold a handler.
 */
namespace AxICImagingControl3{
using ICImagingControl3;
using System;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;

/// <summary>
///Represents a Windows control that hosts the ActiveX control 'ICImagingControl'.</summary>
[AxHost.ClsidAttribute("{e0110be7-ebf0-4612-b2f8-817194557141}")]
[DefaultEventAttribute("MouseDownEvent")]
[DesignTimeVisibleAttribute(true)]
public class AxICImagingControl : AxHost
{
    /// <summary>
    ///A reference to the underlying implementation of the ActiveX control.</summary>
    private ICImagingControl3.IICImagingControl ocx = null;
    /// <summary>
    /// Holds the sink object that CreateSink builds with a reference to this wrapper. It stays null
    /// if CreateSink never ran or threw before the assignment. Within this class, its only use is
    /// as the sink argument to the connection point cookie.
    /// </summary>
    private AxICImagingControlEventMulticaster eventMulticaster = null;
    /// <summary>
    /// Holds the connection point registration that links eventMulticaster to the control's
    /// _IICImagingControlEvents source. It is null until CreateSink succeeds. DetachSink calls
    /// Disconnect on it inside a catch-all, which also absorbs the exception raised when it is
    /// still null. Nothing sets it back to null afterwards.
    /// </summary>
    private AxHost.ConnectionPointCookie cookie = null;

    ///<summary>
    ///       For internal use only.
    ///</summary>
    private _IICImagingControlEvents_OverlayUpdateEventHandler OverlayUpdateEvent = null;

    ///<summary>
    ///       For internal use only.
    ///</summary>
    private _IICImagingControlEvents_OnVScrollEventHandler OnVScrollEvent = null;

    ///<summary>
    ///       For internal use only.
    ///</summary>
    private _IICImagingControlEvents_OnHScrollEventHandler OnHScrollEvent = null;

    ///<summary>
    ///       For internal use only.
    ///</summary>
    private EventHandler DeviceLostEvent = null;

    ///<summary>
    ///       For internal use only.
    ///</summary>
    private _IICImagingControlEvents_ImageAvailableEventHandler ImageAvailableEvent = null;

    ///<summary>
    ///       For internal use only.
    ///</summary>
    private _IICImagingControlEvents_MouseMoveEventHandler MouseMoveEventEvent = null;

    ///<summary>
    ///       For internal use only.
    ///</summary>
    private _IICImagingControlEvents_MouseUpEventHandler MouseUpEventEvent = null;

    ///<summary>
    ///       For internal use only.
    ///</summary>
    private _IICImagingControlEvents_MouseDownEventHandler MouseDownEventEvent = null;

    /// <summary>
    /// Passes the class id to AxHost, which uses it to create the COM control; it is the same value
    /// as the ClsidAttribute on the class, minus the braces. ocx is still null at this point and is
    /// only filled later by AttachInterfaces. Until then, every property and method of the wrapper
    /// throws.
    /// </summary>
    public AxICImagingControl () : base("e0110be7-ebf0-4612-b2f8-817194557141") {
    }


    /// <summary>
    ///Gets or sets the Device property (Dispatch ID = 4)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(4)
    ]
    public virtual string Device {
        // Hidden from designer serialization, so the designer never writes a Device assignment
        // into form setup code. The value has to be set from code once the COM control exists;
        // otherwise the guard below throws.
        get {
            // ocx is null until AttachInterfaces has cast the control's object, and it stays null
            // if that cast failed. This check turns what would be a NullReferenceException into an
            // AxHost.InvalidActiveXStateException that carries the member name and PropertyGet.
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Device", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Reads through to the COM interface on every call. The wrapper keeps no copy, so two
            // reads can return different strings if the control changed its device in between.
            return ocx.Device;
        }
        set {
            // Uses the same guard as the getter but tagged PropertySet, so a caller can tell from
            // the exception whether the failed access was a read or a write.
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Device", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The string, null included, goes to the control unchanged. It is not compared with
            // the Devices collection here, so an unknown name can only fail inside the COM call,
            // and that call's exception reaches the caller.
            ocx.Device = value;
        }
    }


    /// <summary>
    ///Gets the LiveVideoRunning property (Dispatch ID = 5)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(5)
    ]
    public virtual bool LiveVideoRunning {
        // Read-only in this wrapper. There is no setter, so the stream is started and stopped
        // through LiveStart and LiveStop further down, and this getter only reports the state.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveVideoRunning", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Queried afresh on each read; the wrapper caches nothing between calls.
            return ocx.LiveVideoRunning;
        }
    }


    /// <summary>
    ///Gets or sets the VideoFormat property (Dispatch ID = 11)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(11)
    ]
    public virtual string VideoFormat {
        // Not serialized by the designer, so a chosen format is never persisted in form setup code
        // and must be assigned at run time after the control is created.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("VideoFormat", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.VideoFormat;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("VideoFormat", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The string is passed on unchanged. VideoFormats is a separate read-only member and
            // is not consulted, so the wrapper never checks that the value is one the control
            // lists.
            ocx.VideoFormat = value;
        }
    }


    /// <summary>
    ///Gets the ImageWidth property (Dispatch ID = 12)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(12)
    ]
    public virtual Int32 ImageWidth {
        // Read-only; this wrapper exposes no setter for the image width.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ImageWidth", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the Int32 exactly as the control reports it, with no conversion or scaling.
            return ocx.ImageWidth;
        }
    }


    /// <summary>
    ///Gets the ImageHeight property (Dispatch ID = 13)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(13)
    ]
    public virtual Int32 ImageHeight {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ImageHeight", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Each dimension is a separate COM call, so reading ImageWidth and then ImageHeight
            // takes two calls and the pair is not read as one unit.
            return ocx.ImageHeight;
        }
    }


    /// <summary>
    ///Gets the VideoNormAvailable property (Dispatch ID = 14)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(14)
    ]
    public virtual bool VideoNormAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("VideoNormAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Only reports the flag. VideoNorm below does not consult it, so code that needs to
            // avoid a failing norm access should read this first.
            return ocx.VideoNormAvailable;
        }
    }


    /// <summary>
    ///Gets or sets the VideoNorm property (Dispatch ID = 16)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(16)
    ]
    public virtual string VideoNorm {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("VideoNorm", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Like the other string properties, the norm name is returned exactly as the control
            // gives it.
            return ocx.VideoNorm;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("VideoNorm", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded without comparing the value to VideoNorms or VideoNormAvailable; any
            // rejection comes from the control's own setter.
            ocx.VideoNorm = value;
        }
    }


    /// <summary>
    ///Gets the InputChannelAvailable property (Dispatch ID = 17)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(17)
    ]
    public virtual bool InputChannelAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("InputChannelAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The InputChannel accessors below do not check this flag before their own get or set,
            // so that check is the caller's job.
            return ocx.InputChannelAvailable;
        }
    }


    /// <summary>
    ///Gets or sets the InputChannel property (Dispatch ID = 19)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(19)
    ]
    public virtual string InputChannel {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("InputChannel", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The channel name is read directly from the control on every access.
            return ocx.InputChannel;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("InputChannel", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded as is. InputChannels is not consulted, so any rejection of an unknown
            // channel name arises inside the COM call.
            ocx.InputChannel = value;
        }
    }


    /// <summary>
    ///Gets or sets the MemoryCurrentGrabberColorformat property (Dispatch ID = 21)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(21)
    ]
    public virtual ICImagingControlColorformats MemoryCurrentGrabberColorformat {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("MemoryCurrentGrabberColorformat", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The enum type is declared in the interop namespace, so the control's value comes
            // back with no mapping step.
            return ocx.MemoryCurrentGrabberColorformat;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("MemoryCurrentGrabberColorformat", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // C# enums accept any value of their underlying type, so an undefined
            // ICImagingControlColorformats value also reaches the control unchecked.
            ocx.MemoryCurrentGrabberColorformat = value;
        }
    }


    /// <summary>
    ///Gets or sets the Brightness property (Dispatch ID = 32)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(32),
        Browsable(false)
    ]
    public virtual Int32 Brightness {
        // Brightness, BrightnessAuto, BrightnessRange, BrightnessAvailable and
        // BrightnessAutoAvailable carry DispIds 32 to 36 in that order. Each later camera setting
        // repeats this block five ids higher: Contrast uses 37 to 41, Hue 42 to 46, and so on up
        // to Focus at 112 to 116.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Brightness", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Browsable(false) also hides this property from the designer's property grid, on top
            // of the hidden serialization, so it is reachable only from code.
            return ocx.Brightness;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Brightness", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The Int32 is not clamped. BrightnessRange and BrightnessAvailable exist as separate
            // members, but this setter reads neither, so any range rule is applied, or not, by the
            // control.
            ocx.Brightness = value;
        }
    }


    /// <summary>
    ///Gets or sets the BrightnessAuto property (Dispatch ID = 33)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(33),
        Browsable(false)
    ]
    public virtual bool BrightnessAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BrightnessAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The auto flag and the manual value are separate COM properties; reading one never
            // touches the other in this wrapper.
            return ocx.BrightnessAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BrightnessAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Writes only the flag. Whether a later Brightness write is honoured while the flag is
            // true is decided by the control, not here.
            ocx.BrightnessAuto = value;
        }
    }


    /// <summary>
    ///Gets the BrightnessAvailable property (Dispatch ID = 35)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(35),
        Browsable(false)
    ]
    public virtual bool BrightnessAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BrightnessAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A read-only capability flag. No member of this class reads it before acting, so
            // ignoring it leaves any failure to the COM call.
            return ocx.BrightnessAvailable;
        }
    }


    /// <summary>
    ///Gets the BrightnessAutoAvailable property (Dispatch ID = 36)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(36),
        Browsable(false)
    ]
    public virtual bool BrightnessAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BrightnessAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A flag separate from BrightnessAvailable; the wrapper relates the two in no way and
            // reads each with its own call.
            return ocx.BrightnessAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the BrightnessRange property (Dispatch ID = 34)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(34),
        Browsable(false)
    ]
    public virtual object BrightnessRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BrightnessRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Typed as object, so the caller must test and cast the runtime value. The wrapper
            // neither converts it nor states what shape it has.
            return ocx.BrightnessRange;
        }
    }


    /// <summary>
    ///Gets or sets the Contrast property (Dispatch ID = 37)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(37),
        Browsable(false)
    ]
    public virtual Int32 Contrast {
        // Follows the Brightness pattern one DispId block higher and, like it, is hidden from both
        // serialization and the property grid.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Contrast", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.Contrast;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Contrast", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded without clamping; ContrastRange is not read on the way.
            ocx.Contrast = value;
        }
    }


    /// <summary>
    ///Gets or sets the ContrastAuto property (Dispatch ID = 38)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(38),
        Browsable(false)
    ]
    public virtual bool ContrastAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ContrastAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Reading the auto flag is one COM call and leaves the manual Contrast value
            // untouched.
            return ocx.ContrastAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ContrastAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Toggling the auto flag sends one COM call and changes nothing else in the wrapper.
            ocx.ContrastAuto = value;
        }
    }


    /// <summary>
    ///Gets the ContrastAvailable property (Dispatch ID = 40)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(40),
        Browsable(false)
    ]
    public virtual bool ContrastAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ContrastAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The wrapper exposes this availability as its own read; Contrast itself does not
            // check it.
            return ocx.ContrastAvailable;
        }
    }


    /// <summary>
    ///Gets the ContrastAutoAvailable property (Dispatch ID = 41)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(41),
        Browsable(false)
    ]
    public virtual bool ContrastAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ContrastAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A separate call from ContrastAvailable, so the two flags may be read at different
            // moments.
            return ocx.ContrastAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the ContrastRange property (Dispatch ID = 39)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(39),
        Browsable(false)
    ]
    public virtual object ContrastRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ContrastRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Whatever object the control returns is passed on untouched; callers must inspect its
            // runtime type.
            return ocx.ContrastRange;
        }
    }


    /// <summary>
    ///Gets or sets the Hue property (Dispatch ID = 42)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(42),
        Browsable(false)
    ]
    public virtual Int32 Hue {
        // Hue's value, auto flag, range and two capability flags use DispIds 42 to 46, and the
        // wrapper treats each as an independent call.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Hue", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.Hue;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Hue", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Int32 allows negative numbers and no check is made here, so whatever number is given
            // reaches the control as is.
            ocx.Hue = value;
        }
    }


    /// <summary>
    ///Gets or sets the HueAuto property (Dispatch ID = 43)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(43),
        Browsable(false)
    ]
    public virtual bool HueAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("HueAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the control's current auto state for hue with no caching.
            return ocx.HueAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("HueAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Only this flag is written; the stored Hue value is not reset or re-sent.
            ocx.HueAuto = value;
        }
    }


    /// <summary>
    ///Gets the HueAvailable property (Dispatch ID = 45)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(45),
        Browsable(false)
    ]
    public virtual bool HueAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("HueAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Reports availability only; no setter in this class depends on it.
            return ocx.HueAvailable;
        }
    }


    /// <summary>
    ///Gets the HueAutoAvailable property (Dispatch ID = 46)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(46),
        Browsable(false)
    ]
    public virtual bool HueAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("HueAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read independently of HueAvailable; the wrapper combines the two flags nowhere.
            return ocx.HueAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the HueRange property (Dispatch ID = 44)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(44),
        Browsable(false)
    ]
    public virtual object HueRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("HueRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // An object whose structure the wrapper leaves to the caller to examine.
            return ocx.HueRange;
        }
    }


    /// <summary>
    ///Gets or sets the Saturation property (Dispatch ID = 47)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(47),
        Browsable(false)
    ]
    public virtual Int32 Saturation {
        // Saturation occupies DispIds 47 to 51 for its value, auto flag, range and two capability
        // flags, in the same order as Brightness.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Saturation", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.Saturation;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Saturation", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Passed through unclamped; SaturationRange is a separate read the setter skips.
            ocx.Saturation = value;
        }
    }


    /// <summary>
    ///Gets or sets the SaturationAuto property (Dispatch ID = 48)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(48),
        Browsable(false)
    ]
    public virtual bool SaturationAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SaturationAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Each read crosses into the COM control again.
            return ocx.SaturationAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SaturationAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Writes the auto flag alone; Saturation keeps whatever value the control holds.
            ocx.SaturationAuto = value;
        }
    }


    /// <summary>
    ///Gets the SaturationAvailable property (Dispatch ID = 50)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(50),
        Browsable(false)
    ]
    public virtual bool SaturationAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SaturationAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A capability flag that the Saturation accessors do not consult.
            return ocx.SaturationAvailable;
        }
    }


    /// <summary>
    ///Gets the SaturationAutoAvailable property (Dispatch ID = 51)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(51),
        Browsable(false)
    ]
    public virtual bool SaturationAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SaturationAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Separate from SaturationAvailable and read with its own call.
            return ocx.SaturationAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the SaturationRange property (Dispatch ID = 49)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(49),
        Browsable(false)
    ]
    public virtual object SaturationRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SaturationRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returned as an untyped object; any unpacking is the caller's task.
            return ocx.SaturationRange;
        }
    }


    /// <summary>
    ///Gets or sets the Sharpness property (Dispatch ID = 52)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(52),
        Browsable(false)
    ]
    public virtual Int32 Sharpness {
        // Sharpness takes the block at DispIds 52 to 56 and is hidden from designer serialization
        // and from the property grid.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Sharpness", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.Sharpness;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Sharpness", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // No clamping or validation is done before the value reaches the control.
            ocx.Sharpness = value;
        }
    }


    /// <summary>
    ///Gets or sets the SharpnessAuto property (Dispatch ID = 53)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(53),
        Browsable(false)
    ]
    public virtual bool SharpnessAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SharpnessAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The auto state is read on every access, never remembered by the wrapper.
            return ocx.SharpnessAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SharpnessAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Only the flag is forwarded; the manual Sharpness value is not touched.
            ocx.SharpnessAuto = value;
        }
    }


    /// <summary>
    ///Gets the SharpnessAvailable property (Dispatch ID = 55)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(55),
        Browsable(false)
    ]
    public virtual bool SharpnessAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SharpnessAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Reported as is; the setter above does not check it.
            return ocx.SharpnessAvailable;
        }
    }


    /// <summary>
    ///Gets the SharpnessAutoAvailable property (Dispatch ID = 56)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(56),
        Browsable(false)
    ]
    public virtual bool SharpnessAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SharpnessAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // An independent flag with no link in this class to SharpnessAvailable.
            return ocx.SharpnessAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the SharpnessRange property (Dispatch ID = 54)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(54),
        Browsable(false)
    ]
    public virtual object SharpnessRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SharpnessRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The object is returned untouched and must be cast by the caller.
            return ocx.SharpnessRange;
        }
    }


    /// <summary>
    ///Gets or sets the Gamma property (Dispatch ID = 57)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(57),
        Browsable(false)
    ]
    public virtual Int32 Gamma {
        // Gamma takes DispIds 57 to 61, continuing the five-id step from Sharpness at 52.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Gamma", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.Gamma;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Gamma", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded unchanged; GammaRange is not consulted.
            ocx.Gamma = value;
        }
    }


    /// <summary>
    ///Gets or sets the GammaAuto property (Dispatch ID = 58)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(58),
        Browsable(false)
    ]
    public virtual bool GammaAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("GammaAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Reads the control's auto flag directly each time.
            return ocx.GammaAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("GammaAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Sets the flag only; the control decides how it interacts with a manual Gamma write.
            ocx.GammaAuto = value;
        }
    }


    /// <summary>
    ///Gets the GammaAvailable property (Dispatch ID = 60)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(60),
        Browsable(false)
    ]
    public virtual bool GammaAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("GammaAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A capability flag that Gamma does not check before its own calls.
            return ocx.GammaAvailable;
        }
    }


    /// <summary>
    ///Gets the GammaAutoAvailable property (Dispatch ID = 61)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(61),
        Browsable(false)
    ]
    public virtual bool GammaAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("GammaAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read separately from GammaAvailable.
            return ocx.GammaAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the GammaRange property (Dispatch ID = 59)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(59),
        Browsable(false)
    ]
    public virtual object GammaRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("GammaRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // An object passed straight through; no conversion happens here.
            return ocx.GammaRange;
        }
    }


    /// <summary>
    ///Gets or sets the ColorEnable property (Dispatch ID = 62)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(62),
        Browsable(false)
    ]
    public virtual Int32 ColorEnable {
        // Typed as Int32 in this wrapper rather than bool, so callers pass and receive a number;
        // the getter returns whatever integer the control holds.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ColorEnable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.ColorEnable;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ColorEnable", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The integer goes to the control unchanged, with no mapping to true or false.
            ocx.ColorEnable = value;
        }
    }


    /// <summary>
    ///Gets or sets the ColorEnableAuto property (Dispatch ID = 63)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(63),
        Browsable(false)
    ]
    public virtual bool ColorEnableAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ColorEnableAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The auto flag is a bool even though the value itself is an Int32.
            return ocx.ColorEnableAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ColorEnableAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Writes only the auto flag for ColorEnable.
            ocx.ColorEnableAuto = value;
        }
    }


    /// <summary>
    ///Gets the ColorEnableAvailable property (Dispatch ID = 65)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(65),
        Browsable(false)
    ]
    public virtual bool ColorEnableAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ColorEnableAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Not consulted by the ColorEnable accessors.
            return ocx.ColorEnableAvailable;
        }
    }


    /// <summary>
    ///Gets the ColorEnableAutoAvailable property (Dispatch ID = 66)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(66),
        Browsable(false)
    ]
    public virtual bool ColorEnableAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ColorEnableAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read independently of ColorEnableAvailable.
            return ocx.ColorEnableAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the ColorEnableRange property (Dispatch ID = 64)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(64),
        Browsable(false)
    ]
    public virtual object ColorEnableRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ColorEnableRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returned as object, like every Range member, and left for the caller to interpret.
            return ocx.ColorEnableRange;
        }
    }


    /// <summary>
    ///Gets or sets the WhiteBalance property (Dispatch ID = 67)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(67),
        Browsable(false)
    ]
    public virtual Int32 WhiteBalance {
        // WhiteBalance uses DispIds 67 to 71 in the same value, auto, range, available,
        // auto-available order.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("WhiteBalance", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.WhiteBalance;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("WhiteBalance", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded with no range check against WhiteBalanceRange.
            ocx.WhiteBalance = value;
        }
    }


    /// <summary>
    ///Gets or sets the WhiteBalanceAuto property (Dispatch ID = 68)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(68),
        Browsable(false)
    ]
    public virtual bool WhiteBalanceAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("WhiteBalanceAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read live from the control on every access.
            return ocx.WhiteBalanceAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("WhiteBalanceAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Sets the auto flag alone; the manual WhiteBalance value is not re-sent.
            ocx.WhiteBalanceAuto = value;
        }
    }


    /// <summary>
    ///Gets the WhiteBalanceAvailable property (Dispatch ID = 70)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(70),
        Browsable(false)
    ]
    public virtual bool WhiteBalanceAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("WhiteBalanceAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Availability is reported but not enforced by the wrapper.
            return ocx.WhiteBalanceAvailable;
        }
    }


    /// <summary>
    ///Gets the WhiteBalanceAutoAvailable property (Dispatch ID = 71)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(71),
        Browsable(false)
    ]
    public virtual bool WhiteBalanceAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("WhiteBalanceAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A separate COM read from WhiteBalanceAvailable.
            return ocx.WhiteBalanceAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the WhiteBalanceRange property (Dispatch ID = 69)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(69),
        Browsable(false)
    ]
    public virtual object WhiteBalanceRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("WhiteBalanceRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // An untyped object handed back unchanged.
            return ocx.WhiteBalanceRange;
        }
    }


    /// <summary>
    ///Gets or sets the BacklightCompensation property (Dispatch ID = 72)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(72),
        Browsable(false)
    ]
    public virtual Int32 BacklightCompensation {
        // BacklightCompensation takes DispIds 72 to 76 and is hidden from serialization and the
        // property grid like the other camera settings.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BacklightCompensation", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.BacklightCompensation;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BacklightCompensation", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The Int32 is passed through without validation.
            ocx.BacklightCompensation = value;
        }
    }


    /// <summary>
    ///Gets or sets the BacklightCompensationAuto property (Dispatch ID = 73)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(73),
        Browsable(false)
    ]
    public virtual bool BacklightCompensationAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BacklightCompensationAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the auto state as the control reports it.
            return ocx.BacklightCompensationAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BacklightCompensationAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Only the flag is written; nothing else changes in the wrapper.
            ocx.BacklightCompensationAuto = value;
        }
    }


    /// <summary>
    ///Gets the BacklightCompensationAvailable property (Dispatch ID = 75)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(75),
        Browsable(false)
    ]
    public virtual bool BacklightCompensationAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BacklightCompensationAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Reported for callers to check; the accessors above do not.
            return ocx.BacklightCompensationAvailable;
        }
    }


    /// <summary>
    ///Gets the BacklightCompensationAutoAvailable property (Dispatch ID = 76)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(76),
        Browsable(false)
    ]
    public virtual bool BacklightCompensationAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BacklightCompensationAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Independent of BacklightCompensationAvailable.
            return ocx.BacklightCompensationAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the BacklightCompensationRange property (Dispatch ID = 74)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(74),
        Browsable(false)
    ]
    public virtual object BacklightCompensationRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BacklightCompensationRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Left as an object for the caller to cast.
            return ocx.BacklightCompensationRange;
        }
    }


    /// <summary>
    ///Gets or sets the Gain property (Dispatch ID = 77)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(77),
        Browsable(false)
    ]
    public virtual Int32 Gain {
        // Gain uses DispIds 77 to 81 and follows the same forwarding pattern as every camera
        // setting block.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Gain", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.Gain;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Gain", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded as given; GainRange is not read first.
            ocx.Gain = value;
        }
    }


    /// <summary>
    ///Gets or sets the GainAuto property (Dispatch ID = 78)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(78),
        Browsable(false)
    ]
    public virtual bool GainAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("GainAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A fresh COM read on each access.
            return ocx.GainAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("GainAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Writes the auto flag only; the control owns any effect on Gain.
            ocx.GainAuto = value;
        }
    }


    /// <summary>
    ///Gets the GainAvailable property (Dispatch ID = 80)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(80),
        Browsable(false)
    ]
    public virtual bool GainAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("GainAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The Gain accessors do not consult this flag.
            return ocx.GainAvailable;
        }
    }


    /// <summary>
    ///Gets the GainAutoAvailable property (Dispatch ID = 81)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(81),
        Browsable(false)
    ]
    public virtual bool GainAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("GainAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read separately from GainAvailable.
            return ocx.GainAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the GainRange property (Dispatch ID = 79)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(79),
        Browsable(false)
    ]
    public virtual object GainRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("GainRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // An object returned unchanged, with no unpacking here.
            return ocx.GainRange;
        }
    }


    /// <summary>
    ///Gets or sets the Pan property (Dispatch ID = 82)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(82),
        Browsable(false)
    ]
    public virtual Int32 Pan {
        // Pan occupies DispIds 82 to 86; like the other blocks, the wrapper keeps no state for it.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Pan", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.Pan;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Pan", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The Int32 reaches the control unclamped; negative values are not rejected here.
            ocx.Pan = value;
        }
    }


    /// <summary>
    ///Gets or sets the PanAuto property (Dispatch ID = 83)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(83),
        Browsable(false)
    ]
    public virtual bool PanAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("PanAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the control's current pan auto state.
            return ocx.PanAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("PanAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Only the auto flag is forwarded.
            ocx.PanAuto = value;
        }
    }


    /// <summary>
    ///Gets the PanAvailable property (Dispatch ID = 85)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(85),
        Browsable(false)
    ]
    public virtual bool PanAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("PanAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Reported as the control gives it; not enforced.
            return ocx.PanAvailable;
        }
    }


    /// <summary>
    ///Gets the PanAutoAvailable property (Dispatch ID = 86)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(86),
        Browsable(false)
    ]
    public virtual bool PanAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("PanAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A read independent of PanAvailable.
            return ocx.PanAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the PanRange property (Dispatch ID = 84)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(84),
        Browsable(false)
    ]
    public virtual object PanRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("PanRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // An object left for the caller to interpret.
            return ocx.PanRange;
        }
    }


    /// <summary>
    ///Gets or sets the Tilt property (Dispatch ID = 87)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(87),
        Browsable(false)
    ]
    public virtual Int32 Tilt {
        // Tilt takes DispIds 87 to 91 in the usual block order.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Tilt", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.Tilt;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Tilt", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Passed through without a range check.
            ocx.Tilt = value;
        }
    }


    /// <summary>
    ///Gets or sets the TiltAuto property (Dispatch ID = 88)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(88),
        Browsable(false)
    ]
    public virtual bool TiltAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("TiltAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read from the control each time it is accessed.
            return ocx.TiltAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("TiltAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Sets the auto flag without touching the Tilt value.
            ocx.TiltAuto = value;
        }
    }


    /// <summary>
    ///Gets the TiltAvailable property (Dispatch ID = 90)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(90),
        Browsable(false)
    ]
    public virtual bool TiltAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("TiltAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Not checked by the Tilt accessors.
            return ocx.TiltAvailable;
        }
    }


    /// <summary>
    ///Gets the TiltAutoAvailable property (Dispatch ID = 91)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(91),
        Browsable(false)
    ]
    public virtual bool TiltAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("TiltAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Independent of TiltAvailable.
            return ocx.TiltAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the TiltRange property (Dispatch ID = 89)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(89),
        Browsable(false)
    ]
    public virtual object TiltRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("TiltRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returned as object, unchanged.
            return ocx.TiltRange;
        }
    }


    /// <summary>
    ///Gets or sets the Roll property (Dispatch ID = 92)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(92),
        Browsable(false)
    ]
    public virtual Int32 Roll {
        // Roll uses DispIds 92 to 96.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Roll", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.Roll;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Roll", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded unchanged; RollRange is not consulted.
            ocx.Roll = value;
        }
    }


    /// <summary>
    ///Gets or sets the RollAuto property (Dispatch ID = 93)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(93),
        Browsable(false)
    ]
    public virtual bool RollAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("RollAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The auto state comes straight from the control.
            return ocx.RollAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("RollAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Writes only the flag.
            ocx.RollAuto = value;
        }
    }


    /// <summary>
    ///Gets the RollAvailable property (Dispatch ID = 95)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(95),
        Browsable(false)
    ]
    public virtual bool RollAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("RollAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Availability is reported, not enforced.
            return ocx.RollAvailable;
        }
    }


    /// <summary>
    ///Gets the RollAutoAvailable property (Dispatch ID = 96)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(96),
        Browsable(false)
    ]
    public virtual bool RollAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("RollAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read separately from RollAvailable.
            return ocx.RollAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the RollRange property (Dispatch ID = 94)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(94),
        Browsable(false)
    ]
    public virtual object RollRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("RollRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The object is handed back without conversion.
            return ocx.RollRange;
        }
    }


    /// <summary>
    ///Gets or sets the Zoom property (Dispatch ID = 97)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(97),
        Browsable(false)
    ]
    public virtual Int32 Zoom {
        // This Int32 camera setting uses DispIds 97 to 101. It is a different member from the
        // float LiveDisplayZoomFactor further down, and the wrapper links the two in no way.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Zoom", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.Zoom;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Zoom", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Passed to the control without clamping.
            ocx.Zoom = value;
        }
    }


    /// <summary>
    ///Gets or sets the ZoomAuto property (Dispatch ID = 98)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(98),
        Browsable(false)
    ]
    public virtual bool ZoomAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ZoomAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read live on each access.
            return ocx.ZoomAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ZoomAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Only the auto flag is forwarded; the Zoom value is not re-sent.
            ocx.ZoomAuto = value;
        }
    }


    /// <summary>
    ///Gets the ZoomAvailable property (Dispatch ID = 100)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(100),
        Browsable(false)
    ]
    public virtual bool ZoomAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ZoomAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The Zoom accessors do not check this flag.
            return ocx.ZoomAvailable;
        }
    }


    /// <summary>
    ///Gets the ZoomAutoAvailable property (Dispatch ID = 101)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(101),
        Browsable(false)
    ]
    public virtual bool ZoomAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ZoomAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Independent of ZoomAvailable.
            return ocx.ZoomAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the ZoomRange property (Dispatch ID = 99)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(99),
        Browsable(false)
    ]
    public virtual object ZoomRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ZoomRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // An object returned as the control gives it.
            return ocx.ZoomRange;
        }
    }


    /// <summary>
    ///Gets or sets the Exposure property (Dispatch ID = 102)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(102),
        Browsable(false)
    ]
    public virtual Int32 Exposure {
        // Exposure uses DispIds 102 to 106. The number is passed as a plain Int32, and the wrapper
        // attaches no unit to it.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Exposure", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.Exposure;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Exposure", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded with no range check against ExposureRange.
            ocx.Exposure = value;
        }
    }


    /// <summary>
    ///Gets or sets the ExposureAuto property (Dispatch ID = 103)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(103),
        Browsable(false)
    ]
    public virtual bool ExposureAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ExposureAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the auto state as reported by the control.
            return ocx.ExposureAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ExposureAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Sets the auto flag alone.
            ocx.ExposureAuto = value;
        }
    }


    /// <summary>
    ///Gets the ExposureAvailable property (Dispatch ID = 105)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(105),
        Browsable(false)
    ]
    public virtual bool ExposureAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ExposureAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Reported for callers; not enforced by the setter.
            return ocx.ExposureAvailable;
        }
    }


    /// <summary>
    ///Gets the ExposureAutoAvailable property (Dispatch ID = 106)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(106),
        Browsable(false)
    ]
    public virtual bool ExposureAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ExposureAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read independently of ExposureAvailable.
            return ocx.ExposureAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the ExposureRange property (Dispatch ID = 104)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(104),
        Browsable(false)
    ]
    public virtual object ExposureRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ExposureRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Left as an object for the caller.
            return ocx.ExposureRange;
        }
    }


    /// <summary>
    ///Gets or sets the Iris property (Dispatch ID = 107)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(107),
        Browsable(false)
    ]
    public virtual Int32 Iris {
        // Iris takes DispIds 107 to 111.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Iris", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.Iris;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Iris", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The Int32 goes through unclamped.
            ocx.Iris = value;
        }
    }


    /// <summary>
    ///Gets or sets the IrisAuto property (Dispatch ID = 108)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(108),
        Browsable(false)
    ]
    public virtual bool IrisAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("IrisAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A fresh read on each access.
            return ocx.IrisAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("IrisAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Writes only the auto flag.
            ocx.IrisAuto = value;
        }
    }


    /// <summary>
    ///Gets the IrisAvailable property (Dispatch ID = 110)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(110),
        Browsable(false)
    ]
    public virtual bool IrisAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("IrisAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Not consulted by the Iris accessors.
            return ocx.IrisAvailable;
        }
    }


    /// <summary>
    ///Gets the IrisAutoAvailable property (Dispatch ID = 111)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(111),
        Browsable(false)
    ]
    public virtual bool IrisAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("IrisAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Separate from IrisAvailable.
            return ocx.IrisAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the IrisRange property (Dispatch ID = 109)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(109),
        Browsable(false)
    ]
    public virtual object IrisRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("IrisRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returned untouched as object.
            return ocx.IrisRange;
        }
    }


    /// <summary>
    ///Gets or sets the Focus property (Dispatch ID = 112)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(112),
        Browsable(false)
    ]
    public virtual Int32 CtlFocus {
        // Control already defines a Focus method, so the wrapper property is named CtlFocus. It
        // still occupies DispId 112 at the start of the last setting block.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("CtlFocus", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The wrapper property is CtlFocus, but the COM member read here is Focus, and the
            // exception message uses the wrapper name.
            return ocx.Focus;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("CtlFocus", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Writes the COM Focus member, not Control focus handling; the value is passed on
            // unclamped.
            ocx.Focus = value;
        }
    }


    /// <summary>
    ///Gets or sets the FocusAuto property (Dispatch ID = 113)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(113),
        Browsable(false)
    ]
    public virtual bool FocusAuto {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("FocusAuto", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Unlike the value property, the auto flag keeps its COM name.
            return ocx.FocusAuto;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("FocusAuto", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Only the flag is written.
            ocx.FocusAuto = value;
        }
    }


    /// <summary>
    ///Gets the FocusAvailable property (Dispatch ID = 115)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(115),
        Browsable(false)
    ]
    public virtual bool FocusAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("FocusAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Reported availability for the Focus setting; CtlFocus does not check it.
            return ocx.FocusAvailable;
        }
    }


    /// <summary>
    ///Gets the FocusAutoAvailable property (Dispatch ID = 116)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(116),
        Browsable(false)
    ]
    public virtual bool FocusAutoAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("FocusAutoAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Independent of FocusAvailable.
            return ocx.FocusAutoAvailable;
        }
    }


    /// <summary>
    ///Gets the FocusRange property (Dispatch ID = 114)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(114),
        Browsable(false)
    ]
    public virtual object FocusRange {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("FocusRange", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // An object passed through unchanged.
            return ocx.FocusRange;
        }
    }


    /// <summary>
    ///Gets or sets the MemorySnapTimeout property (Dispatch ID = 120)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(120)
    ]
    public virtual Int32 MemorySnapTimeout {
        // Not hidden from the property grid, unlike the camera settings, but still excluded from
        // designer serialization.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("MemorySnapTimeout", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            return ocx.MemorySnapTimeout;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("MemorySnapTimeout", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The number is forwarded as is. Zero and negative values are not rejected here, and
            // the wrapper states no unit for it.
            ocx.MemorySnapTimeout = value;
        }
    }


    /// <summary>
    ///Gets the ExternalTransportAvailable property (Dispatch ID = 117)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(117)
    ]
    public virtual bool ExternalTransportAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ExternalTransportAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Only a report; ExternalTransportMode does not consult it.
            return ocx.ExternalTransportAvailable;
        }
    }


    /// <summary>
    ///Gets or sets the ExternalTransportMode property (Dispatch ID = 118)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(118)
    ]
    public virtual ExternalTransportModes ExternalTransportMode {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ExternalTransportMode", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the enum value the control holds, with no mapping.
            return ocx.ExternalTransportMode;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ExternalTransportMode", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Any ExternalTransportModes value, including one outside the defined members, is
            // passed straight on.
            ocx.ExternalTransportMode = value;
        }
    }


    /// <summary>
    ///Gets the Picture property (Dispatch ID = 121)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(121)
    ]
    public virtual object Picture {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Picture", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Typed as object with no setter, so the caller must cast the result; the wrapper
            // neither converts nor caches it.
            return ocx.Picture;
        }
    }


    /// <summary>
    ///Gets or sets the LiveDisplay property (Dispatch ID = 122)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(122)
    ]
    public virtual bool LiveDisplay {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplay", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read live from the control on every access.
            return ocx.LiveDisplay;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplay", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // A single COM call that changes nothing in the wrapper itself.
            ocx.LiveDisplay = value;
        }
    }


    /// <summary>
    ///Gets or sets the LiveCaptureLastImage property (Dispatch ID = 123)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(123)
    ]
    public virtual bool LiveCaptureLastImage {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveCaptureLastImage", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the flag exactly as the control stores it.
            return ocx.LiveCaptureLastImage;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveCaptureLastImage", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded alone; LiveCaptureContinuous is a separate flag and is not adjusted to
            // match.
            ocx.LiveCaptureLastImage = value;
        }
    }


    /// <summary>
    ///Gets or sets the LiveCaptureContinuous property (Dispatch ID = 124)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(124)
    ]
    public virtual bool LiveCaptureContinuous {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveCaptureContinuous", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read independently of LiveCaptureLastImage.
            return ocx.LiveCaptureContinuous;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveCaptureContinuous", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Sets only this flag; the two capture flags are never reconciled by the wrapper.
            ocx.LiveCaptureContinuous = value;
        }
    }


    /// <summary>
    ///Gets the DeviceFrameRateAvailable property (Dispatch ID = 126)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(126)
    ]
    public virtual bool DeviceFrameRateAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceFrameRateAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DeviceFrameRate below does not check this flag before its calls.
            return ocx.DeviceFrameRateAvailable;
        }
    }


    /// <summary>
    ///Gets or sets the DeviceFrameRate property (Dispatch ID = 125)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(125)
    ]
    public virtual float DeviceFrameRate {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceFrameRate", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A float returned as is, with no rounding.
            return ocx.DeviceFrameRate;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceFrameRate", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The float is forwarded without rounding it to any entry of DeviceFrameRates, which
            // is not read here.
            ocx.DeviceFrameRate = value;
        }
    }


    /// <summary>
    ///Gets the DeviceFrameRates property (Dispatch ID = 127)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(127),
        Browsable(false)
    ]
    public virtual DeviceFrameRates DeviceFrameRates {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceFrameRates", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the COM collection object; each read makes a new call to the control.
            return ocx.DeviceFrameRates;
        }
    }


    /// <summary>
    ///Gets the DeviceCurrentActualFrameRate property (Dispatch ID = 128)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(128)
    ]
    public virtual float DeviceCurrentActualFrameRate {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceCurrentActualFrameRate", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A read-only float, separate from the DeviceFrameRate that was set, so the two can
            // differ.
            return ocx.DeviceCurrentActualFrameRate;
        }
    }


    /// <summary>
    ///Gets the ImageBuffers property (Dispatch ID = 130)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(130),
        Browsable(false)
    ]
    public virtual ImageBuffers ImageBuffers {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ImageBuffers", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the control's buffer collection object; the wrapper does not enumerate or
            // hold it.
            return ocx.ImageBuffers;
        }
    }


    /// <summary>
    ///Gets or sets the ImageRingBufferSize property (Dispatch ID = 131)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(131)
    ]
    public virtual Int32 ImageRingBufferSize {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ImageRingBufferSize", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read back from the control rather than from any stored copy.
            return ocx.ImageRingBufferSize;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ImageRingBufferSize", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The size is passed on unchecked, so zero and negative values reach the control.
            ocx.ImageRingBufferSize = value;
        }
    }


    /// <summary>
    ///Gets the ImageBitsPerPixel property (Dispatch ID = 141)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(141)
    ]
    public virtual Int32 ImageBitsPerPixel {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ImageBitsPerPixel", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A read-only Int32 taken directly from the control.
            return ocx.ImageBitsPerPixel;
        }
    }


    /// <summary>
    ///Gets the DeviceTriggerAvailable property (Dispatch ID = 132)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(132)
    ]
    public virtual bool DeviceTriggerAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceTriggerAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Not consulted by the DeviceTrigger accessors.
            return ocx.DeviceTriggerAvailable;
        }
    }


    /// <summary>
    ///Gets or sets the DeviceTrigger property (Dispatch ID = 133)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(133)
    ]
    public virtual bool DeviceTrigger {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceTrigger", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the trigger flag as the control holds it.
            return ocx.DeviceTrigger;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceTrigger", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded even when DeviceTriggerAvailable is false; only the control can reject it.
            ocx.DeviceTrigger = value;
        }
    }


    /// <summary>
    ///Gets the VideoFormats property (Dispatch ID = 134)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(134),
        Browsable(false)
    ]
    public virtual VideoFormats VideoFormats {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("VideoFormats", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A collection object from the control. The VideoFormat setter above does not use it
            // to validate.
            return ocx.VideoFormats;
        }
    }


    /// <summary>
    ///Gets the Devices property (Dispatch ID = 135)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(135),
        Browsable(false)
    ]
    public virtual Devices Devices {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Devices", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A collection object read fresh on each access. The Device setter does not consult
            // it.
            return ocx.Devices;
        }
    }


    /// <summary>
    ///Gets the VideoNorms property (Dispatch ID = 136)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(136),
        Browsable(false)
    ]
    public virtual VideoNorms VideoNorms {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("VideoNorms", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returned as the control's collection, with no copy made here.
            return ocx.VideoNorms;
        }
    }


    /// <summary>
    ///Gets the InputChannels property (Dispatch ID = 137)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(137),
        Browsable(false)
    ]
    public virtual InputChannels InputChannels {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("InputChannels", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // The InputChannel setter does not check names against this collection.
            return ocx.InputChannels;
        }
    }


    /// <summary>
    ///Gets the AviCompressors property (Dispatch ID = 138)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(138),
        Browsable(false)
    ]
    public virtual AviCompressors AviCompressors {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("AviCompressors", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returned unchanged. AviStartCapture takes its compressor as a plain string and does
            // not read this collection.
            return ocx.AviCompressors;
        }
    }


    /// <summary>
    ///Gets the DeviceValid property (Dispatch ID = 142)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(142)
    ]
    public virtual bool DeviceValid {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceValid", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A read-only flag that no member of this class checks before forwarding.
            return ocx.DeviceValid;
        }
    }


    /// <summary>
    ///Gets or sets the LiveCapturePause property (Dispatch ID = 143)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(143)
    ]
    public virtual bool LiveCapturePause {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveCapturePause", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read live on every access.
            return ocx.LiveCapturePause;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveCapturePause", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Sets the pause flag only; the LivePause member further down is a separate COM
            // property and is not changed with it.
            ocx.LiveCapturePause = value;
        }
    }


    /// <summary>
    ///Gets or sets the LiveDisplayWidth property (Dispatch ID = 144)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(144)
    ]
    public virtual Int32 LiveDisplayWidth {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayWidth", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A pixel-free Int32 in this wrapper: no unit is attached and nothing is derived from
            // it.
            return ocx.LiveDisplayWidth;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayWidth", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded without comparing it to the control's own Width.
            ocx.LiveDisplayWidth = value;
        }
    }


    /// <summary>
    ///Gets or sets the LiveDisplayHeight property (Dispatch ID = 145)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(145)
    ]
    public virtual Int32 LiveDisplayHeight {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayHeight", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read independently of LiveDisplayWidth, with its own COM call.
            return ocx.LiveDisplayHeight;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayHeight", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Passed on unchanged; zero and negative values are not rejected here.
            ocx.LiveDisplayHeight = value;
        }
    }


    /// <summary>
    ///Gets or sets the LiveDisplayLeft property (Dispatch ID = 146)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(146)
    ]
    public virtual Int32 LiveDisplayLeft {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayLeft", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the left offset as the control reports it.
            return ocx.LiveDisplayLeft;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayLeft", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded without bounds checking.
            ocx.LiveDisplayLeft = value;
        }
    }


    /// <summary>
    ///Gets or sets the LiveDisplayTop property (Dispatch ID = 147)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(147)
    ]
    public virtual Int32 LiveDisplayTop {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayTop", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read with its own COM call, separate from LiveDisplayLeft.
            return ocx.LiveDisplayTop;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayTop", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Passed on as given.
            ocx.LiveDisplayTop = value;
        }
    }


    /// <summary>
    ///Gets or sets the LiveDisplayDefault property (Dispatch ID = 148)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(148)
    ]
    public virtual bool LiveDisplayDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the flag; the four display geometry members above are not read to produce
            // it.
            return ocx.LiveDisplayDefault;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayDefault", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Only this flag is written; the wrapper does not reset the width, height, left or top
            // values alongside it.
            ocx.LiveDisplayDefault = value;
        }
    }


    /// <summary>
    ///Gets the DeviceFlipVerticalAvailable property (Dispatch ID = 149)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(149)
    ]
    public virtual bool DeviceFlipVerticalAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceFlipVerticalAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Not consulted by the DeviceFlipVertical accessors.
            return ocx.DeviceFlipVerticalAvailable;
        }
    }


    /// <summary>
    ///Gets or sets the DeviceFlipVertical property (Dispatch ID = 150)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(150)
    ]
    public virtual bool DeviceFlipVertical {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceFlipVertical", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the flag exactly as the control holds it.
            return ocx.DeviceFlipVertical;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceFlipVertical", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded even when the availability flag is false.
            ocx.DeviceFlipVertical = value;
        }
    }


    /// <summary>
    ///Gets the DeviceFlipHorizontalAvailable property (Dispatch ID = 151)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(151)
    ]
    public virtual bool DeviceFlipHorizontalAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceFlipHorizontalAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A separate read from DeviceFlipVerticalAvailable.
            return ocx.DeviceFlipHorizontalAvailable;
        }
    }


    /// <summary>
    ///Gets or sets the DeviceFlipHorizontal property (Dispatch ID = 152)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(152)
    ]
    public virtual bool DeviceFlipHorizontal {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceFlipHorizontal", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Independent of the vertical flip; each is its own COM property.
            return ocx.DeviceFlipHorizontal;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceFlipHorizontal", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Writes the horizontal flag only.
            ocx.DeviceFlipHorizontal = value;
        }
    }


    /// <summary>
    ///Gets the OverlayBitmap property (Dispatch ID = 153)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(153),
        Browsable(false)
    ]
    public virtual OverlayBitmap OverlayBitmap {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("OverlayBitmap", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the control's overlay object. There is no setter, so changes go through the
            // returned object itself, and get_OverlayBitmapAtPath gives access to overlays at
            // other positions.
            return ocx.OverlayBitmap;
        }
    }


    /// <summary>
    ///Gets or sets the OverlayUpdateEventEnable property (Dispatch ID = 154)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(154)
    ]
    public virtual bool OverlayUpdateEventEnable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("OverlayUpdateEventEnable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read live from the control.
            return ocx.OverlayUpdateEventEnable;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("OverlayUpdateEventEnable", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Only forwards the flag. RaiseOnOverlayUpdate below invokes handlers whenever it is
            // called and does not read this value, so any gating happens inside the control.
            ocx.OverlayUpdateEventEnable = value;
        }
    }


    /// <summary>
    ///Gets or sets the LiveDisplayZoomFactor property (Dispatch ID = 155)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(155)
    ]
    public virtual float LiveDisplayZoomFactor {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayZoomFactor", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A float returned without rounding.
            return ocx.LiveDisplayZoomFactor;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayZoomFactor", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The float reaches the control unchanged; zero and negative values are not rejected
            // here.
            ocx.LiveDisplayZoomFactor = value;
        }
    }


    /// <summary>
    ///Gets or sets the ScrollbarsEnabled property (Dispatch ID = 156)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(156)
    ]
    public virtual bool ScrollbarsEnabled {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ScrollbarsEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the flag as the control holds it.
            return ocx.ScrollbarsEnabled;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ScrollbarsEnabled", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwards the flag. The OnVScroll and OnHScroll events are relayed by their RaiseOn
            // methods regardless of this value.
            ocx.ScrollbarsEnabled = value;
        }
    }


    /// <summary>
    ///Gets the ReferenceTimeCurrent property (Dispatch ID = 157)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(157)
    ]
    public virtual double ReferenceTimeCurrent {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ReferenceTimeCurrent", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A read-only double, returned as is.
            return ocx.ReferenceTimeCurrent;
        }
    }


    /// <summary>
    ///Gets the ReferenceTimeStart property (Dispatch ID = 158)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(158)
    ]
    public virtual double ReferenceTimeStart {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ReferenceTimeStart", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A second read-only double, read with its own call, so ReferenceTimeCurrent and
            // ReferenceTimeStart are never sampled together.
            return ocx.ReferenceTimeStart;
        }
    }


    /// <summary>
    ///Gets the BrightnessDefault property (Dispatch ID = 160)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(160)
    ]
    public virtual Int32 BrightnessDefault {
        // BrightnessDefault takes DispId 160, and the following Default members step by one in the
        // same order as the setting blocks, so FocusDefault, the seventeenth, lands on 176.
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BrightnessDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read-only and visible in the property grid, unlike the Browsable(false) Brightness
            // value it pairs with by name.
            return ocx.BrightnessDefault;
        }
    }


    /// <summary>
    ///Gets the ContrastDefault property (Dispatch ID = 161)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(161)
    ]
    public virtual Int32 ContrastDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ContrastDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 161; returned as the control reports it.
            return ocx.ContrastDefault;
        }
    }


    /// <summary>
    ///Gets the HueDefault property (Dispatch ID = 162)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(162)
    ]
    public virtual Int32 HueDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("HueDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 162, read with its own COM call.
            return ocx.HueDefault;
        }
    }


    /// <summary>
    ///Gets the SaturationDefault property (Dispatch ID = 163)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(163)
    ]
    public virtual Int32 SaturationDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SaturationDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 163; no setter exists in the wrapper.
            return ocx.SaturationDefault;
        }
    }


    /// <summary>
    ///Gets the SharpnessDefault property (Dispatch ID = 164)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(164)
    ]
    public virtual Int32 SharpnessDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SharpnessDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 164, returned unchanged.
            return ocx.SharpnessDefault;
        }
    }


    /// <summary>
    ///Gets the GammaDefault property (Dispatch ID = 165)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(165)
    ]
    public virtual Int32 GammaDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("GammaDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 165; read live each time.
            return ocx.GammaDefault;
        }
    }


    /// <summary>
    ///Gets the ColorEnableDefault property (Dispatch ID = 166)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(166)
    ]
    public virtual Int32 ColorEnableDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ColorEnableDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 166, an Int32 like the ColorEnable value.
            return ocx.ColorEnableDefault;
        }
    }


    /// <summary>
    ///Gets the WhiteBalanceDefault property (Dispatch ID = 167)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(167)
    ]
    public virtual Int32 WhiteBalanceDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("WhiteBalanceDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 167, returned as is.
            return ocx.WhiteBalanceDefault;
        }
    }


    /// <summary>
    ///Gets the BacklightCompensationDefault property (Dispatch ID = 168)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(168)
    ]
    public virtual Int32 BacklightCompensationDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("BacklightCompensationDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 168; no caching in the wrapper.
            return ocx.BacklightCompensationDefault;
        }
    }


    /// <summary>
    ///Gets the GainDefault property (Dispatch ID = 169)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(169)
    ]
    public virtual Int32 GainDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("GainDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 169, read through the interface.
            return ocx.GainDefault;
        }
    }


    /// <summary>
    ///Gets the PanDefault property (Dispatch ID = 170)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(170)
    ]
    public virtual Int32 PanDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("PanDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 170, returned unchanged.
            return ocx.PanDefault;
        }
    }


    /// <summary>
    ///Gets the TiltDefault property (Dispatch ID = 171)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(171)
    ]
    public virtual Int32 TiltDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("TiltDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 171; read-only here.
            return ocx.TiltDefault;
        }
    }


    /// <summary>
    ///Gets the RollDefault property (Dispatch ID = 172)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(172)
    ]
    public virtual Int32 RollDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("RollDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 172, read with its own call.
            return ocx.RollDefault;
        }
    }


    /// <summary>
    ///Gets the ZoomDefault property (Dispatch ID = 173)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(173)
    ]
    public virtual Int32 ZoomDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ZoomDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 173; a separate member from LiveDisplayZoomFactor.
            return ocx.ZoomDefault;
        }
    }


    /// <summary>
    ///Gets the ExposureDefault property (Dispatch ID = 174)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(174)
    ]
    public virtual Int32 ExposureDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ExposureDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 174, returned as the control reports it.
            return ocx.ExposureDefault;
        }
    }


    /// <summary>
    ///Gets the IrisDefault property (Dispatch ID = 175)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(175)
    ]
    public virtual Int32 IrisDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("IrisDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 175; no setter exists.
            return ocx.IrisDefault;
        }
    }


    /// <summary>
    ///Gets the FocusDefault property (Dispatch ID = 176)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(176)
    ]
    public virtual Int32 FocusDefault {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("FocusDefault", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // DispId 176, the last of the Default block.
            return ocx.FocusDefault;
        }
    }


    /// <summary>
    ///Gets the VCDPropertyItems property (Dispatch ID = 177)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(177),
        Browsable(false)
    ]
    public virtual VCDPropertyItems VCDPropertyItems {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("VCDPropertyItems", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the control's property item collection object unchanged; it is hidden from
            // the grid because it is meant for code access only.
            return ocx.VCDPropertyItems;
        }
    }


    /// <summary>
    ///Gets the SignalDetectedAvailable property (Dispatch ID = 178)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(178)
    ]
    public virtual bool SignalDetectedAvailable {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SignalDetectedAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Not consulted when SignalDetected is read.
            return ocx.SignalDetectedAvailable;
        }
    }


    /// <summary>
    ///Gets the SignalDetected property (Dispatch ID = 179)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(179)
    ]
    public virtual bool SignalDetected {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SignalDetected", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read-only; each access asks the control again, so the value reflects the moment of
            // the call.
            return ocx.SignalDetected;
        }
    }


    /// <summary>
    ///Gets or sets the LivePause property (Dispatch ID = 180)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(180)
    ]
    public virtual bool LivePause {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LivePause", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A separate COM property from LiveCapturePause above.
            return ocx.LivePause;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LivePause", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Writes this flag alone; LiveCapturePause is not changed with it.
            ocx.LivePause = value;
        }
    }


    /// <summary>
    ///Gets the DeviceCountOfFramesDropped property (Dispatch ID = 181)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(181)
    ]
    public virtual Int32 DeviceCountOfFramesDropped {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceCountOfFramesDropped", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A read-only counter taken straight from the control; the wrapper never resets it.
            return ocx.DeviceCountOfFramesDropped;
        }
    }


    /// <summary>
    ///Gets the DeviceCountOfFramesNotDropped property (Dispatch ID = 182)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(182)
    ]
    public virtual Int32 DeviceCountOfFramesNotDropped {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceCountOfFramesNotDropped", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read with a separate call from DeviceCountOfFramesDropped, so summing the two may
            // combine values from different moments.
            return ocx.DeviceCountOfFramesNotDropped;
        }
    }


    /// <summary>
    ///Gets or sets the DeviceUniqueName property (Dispatch ID = 188)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(188),
        Browsable(false)
    ]
    public virtual string DeviceUniqueName {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceUniqueName", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Hidden from the grid and from serialization, so the name must be set from code at
            // run time.
            return ocx.DeviceUniqueName;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceUniqueName", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded unchanged; Devices is not consulted here.
            ocx.DeviceUniqueName = value;
        }
    }


    /// <summary>
    ///Gets or sets the Sink property (Dispatch ID = 191)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(191),
        Browsable(false)
    ]
    public virtual IBaseSink Sink {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Sink", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the interface reference the control holds; the wrapper does not wrap or copy
            // it.
            return ocx.Sink;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("Sink", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The IBaseSink reference, null included, goes to the control as is.
            ocx.Sink = value;
        }
    }


    /// <summary>
    ///Gets the MediaStreamContainers property (Dispatch ID = 192)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(192),
        Browsable(false)
    ]
    public virtual MediaStreamContainers MediaStreamContainers {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("MediaStreamContainers", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the collection object as the control gives it.
            return ocx.MediaStreamContainers;
        }
    }


    /// <summary>
    ///Sets the FrameFilterPath property (Dispatch ID = 193)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(193),
        Browsable(false)
    ]
    public virtual string FrameFilterPath {
        // Set-only: there is no getter, so the wrapper offers no way to read the path back.
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("FrameFilterPath", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The string is passed through unchanged, null included.
            ocx.FrameFilterPath = value;
        }
    }


    /// <summary>
    ///Gets the FrameFilterInfos property (Dispatch ID = 194)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(194),
        Browsable(false)
    ]
    public virtual FrameFilterInfos FrameFilterInfos {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("FrameFilterInfos", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A collection object that can be passed, entry by entry, to FrameFilterCreate below;
            // the wrapper itself links the two nowhere.
            return ocx.FrameFilterInfos;
        }
    }


    /// <summary>
    ///Gets the DeviceFrameFilters property (Dispatch ID = 197)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(197),
        Browsable(false)
    ]
    public virtual FrameFilters DeviceFrameFilters {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeviceFrameFilters", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the device filter collection object unchanged.
            return ocx.DeviceFrameFilters;
        }
    }


    /// <summary>
    ///Gets the LiveDisplayOutputWidth property (Dispatch ID = 198)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(198)
    ]
    public virtual Int32 LiveDisplayOutputWidth {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayOutputWidth", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A read-only Int32, separate from the settable LiveDisplayWidth.
            return ocx.LiveDisplayOutputWidth;
        }
    }


    /// <summary>
    ///Gets the LiveDisplayOutputHeight property (Dispatch ID = 199)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(199)
    ]
    public virtual Int32 LiveDisplayOutputHeight {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveDisplayOutputHeight", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read with its own call, separate from LiveDisplayOutputWidth.
            return ocx.LiveDisplayOutputHeight;
        }
    }


    /// <summary>
    ///Gets the ImageActiveBuffer property (Dispatch ID = 200)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(200),
        Browsable(false)
    ]
    public virtual ImageBuffer ImageActiveBuffer {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("ImageActiveBuffer", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the control's current buffer object with no copy made here.
            return ocx.ImageActiveBuffer;
        }
    }


    /// <summary>
    ///Gets the DeBayerActive property (Dispatch ID = 201)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(201)
    ]
    public virtual bool DeBayerActive {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeBayerActive", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A read-only flag that the DeBayer setters below do not check.
            return ocx.DeBayerActive;
        }
    }


    /// <summary>
    ///Gets or sets the DeBayerStartPattern property (Dispatch ID = 202)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(202)
    ]
    public virtual DeBayerStartPatterns DeBayerStartPattern {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeBayerStartPattern", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the enum value the control holds.
            return ocx.DeBayerStartPattern;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeBayerStartPattern", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Any DeBayerStartPatterns value, defined or not, is forwarded unchanged.
            ocx.DeBayerStartPattern = value;
        }
    }


    /// <summary>
    ///Gets or sets the DeBayerMode property (Dispatch ID = 203)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(203)
    ]
    public virtual DeBayerModes DeBayerMode {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeBayerMode", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Read live from the control.
            return ocx.DeBayerMode;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DeBayerMode", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The enum goes through without mapping or validation.
            ocx.DeBayerMode = value;
        }
    }


    /// <summary>
    ///Gets or sets the SinkCompatibilityMode property (Dispatch ID = 204)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(204)
    ]
    public virtual bool SinkCompatibilityMode {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SinkCompatibilityMode", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the flag as the control stores it.
            return ocx.SinkCompatibilityMode;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("SinkCompatibilityMode", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // A single flag write with no effect on the Sink reference held by the control.
            ocx.SinkCompatibilityMode = value;
        }
    }


    /// <summary>
    ///Gets or sets the OverlayBitmapPosition property (Dispatch ID = 206)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(206)
    ]
    public virtual PathPositions OverlayBitmapPosition {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("OverlayBitmapPosition", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the PathPositions value the control holds.
            return ocx.OverlayBitmapPosition;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("OverlayBitmapPosition", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // The same PathPositions enum is the parameter of get_OverlayBitmapAtPath; this setter
            // forwards the value without checking it.
            ocx.OverlayBitmapPosition = value;
        }
    }


    /// <summary>
    ///Gets the DisplayFrameFilters property (Dispatch ID = 207)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(207),
        Browsable(false)
    ]
    public virtual FrameFilters DisplayFrameFilters {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("DisplayFrameFilters", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // A separate collection object from DeviceFrameFilters, read with its own call.
            return ocx.DisplayFrameFilters;
        }
    }


    /// <summary>
    ///Gets or sets the LiveShowLastBuffer property (Dispatch ID = 210)</summary>
    [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        DispId(210)
    ]
    public virtual bool LiveShowLastBuffer {
        get {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveShowLastBuffer", AxHost.ActiveXInvokeKind.PropertyGet);
            }
            // Returns the flag unchanged.
            return ocx.LiveShowLastBuffer;
        }
        set {
            if (ocx == null) {
                throw new AxHost.InvalidActiveXStateException("LiveShowLastBuffer", AxHost.ActiveXInvokeKind.PropertySet);
            }
            // Forwarded with no link to LiveDisplay or LivePause.
            ocx.LiveShowLastBuffer = value;
        }
    }


    /// <summary>
    ///Occurs when OverlayUpdate is raised.</summary>
    public event _IICImagingControlEvents_OverlayUpdateEventHandler OverlayUpdate {
        // Synchronized on an instance accessor locks the instance itself, so concurrent add and
        // remove calls on one control run one at a time and no handler is lost between reading and
        // writing the field.
        [MethodImpl(MethodImplOptions.Synchronized)]
        add {
            // Delegate.Combine with a null field returns the new handler alone. Adding the same
            // handler twice puts it in the list twice, so it runs twice.
            OverlayUpdateEvent = (_IICImagingControlEvents_OverlayUpdateEventHandler) Delegate.Combine(OverlayUpdateEvent, value);
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        remove {
            // Delegate.Remove drops the last matching entry, ignores a handler that was never
            // added, and yields null once the list is empty, which is why the RaiseOn method
            // checks for null.
            OverlayUpdateEvent = (_IICImagingControlEvents_OverlayUpdateEventHandler) Delegate.Remove(OverlayUpdateEvent, value);
        }
    }

    /// <summary>
    ///Occurs when OnVScroll is raised.</summary>
    public event _IICImagingControlEvents_OnVScrollEventHandler OnVScroll {
        // The same instance lock as the other accessors guards the vertical scroll handler list.
        [MethodImpl(MethodImplOptions.Synchronized)]
        add {
            // The cast is needed because Delegate.Combine returns the base Delegate type.
            OnVScrollEvent = (_IICImagingControlEvents_OnVScrollEventHandler) Delegate.Combine(OnVScrollEvent, value);
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        remove {
            // Removing the only handler leaves the field null, so RaiseOnOnVScroll becomes a
            // no-op.
            OnVScrollEvent = (_IICImagingControlEvents_OnVScrollEventHandler) Delegate.Remove(OnVScrollEvent, value);
        }
    }

    /// <summary>
    ///Occurs when OnHScroll is raised.</summary>
    public event _IICImagingControlEvents_OnHScrollEventHandler OnHScroll {
        // Locked on the instance like every other event accessor in the class.
        [MethodImpl(MethodImplOptions.Synchronized)]
        add {
            // A handler added twice runs twice when the event fires.
            OnHScrollEvent = (_IICImagingControlEvents_OnHScrollEventHandler) Delegate.Combine(OnHScrollEvent, value);
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        remove {
            // An unknown handler leaves the list unchanged, with no exception.
            OnHScrollEvent = (_IICImagingControlEvents_OnHScrollEventHandler) Delegate.Remove(OnHScrollEvent, value);
        }
    }

    /// <summary>
    ///Occurs when DeviceLost is raised.</summary>
    public event EventHandler DeviceLost {
        // The only event here using the plain EventHandler type, so its handlers receive EventArgs
        // rather than a COM-specific event class.
        [MethodImpl(MethodImplOptions.Synchronized)]
        add {
            // Combine with a null field simply stores the handler.
            DeviceLostEvent = (EventHandler) Delegate.Combine(DeviceLostEvent, value);
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        remove {
            // The field becomes null when the last handler is removed.
            DeviceLostEvent = (EventHandler) Delegate.Remove(DeviceLostEvent, value);
        }
    }

    /// <summary>
    ///Occurs when ImageAvailable is raised.</summary>
    public event _IICImagingControlEvents_ImageAvailableEventHandler ImageAvailable {
        // The instance lock keeps concurrent subscriptions from overwriting each other.
        [MethodImpl(MethodImplOptions.Synchronized)]
        add {
            // Handlers run later in the order they were added here.
            ImageAvailableEvent = (_IICImagingControlEvents_ImageAvailableEventHandler) Delegate.Combine(ImageAvailableEvent, value);
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        remove {
            // Removes the last matching entry if the handler was added more than once.
            ImageAvailableEvent = (_IICImagingControlEvents_ImageAvailableEventHandler) Delegate.Remove(ImageAvailableEvent, value);
        }
    }

    /// <summary>
    ///Occurs when MouseMoveEvent is raised.</summary>
    public event _IICImagingControlEvents_MouseMoveEventHandler MouseMoveEvent {
        // The event is named MouseMoveEvent, so its backing field gets a second Event suffix to
        // stay distinct from the event name.
        [MethodImpl(MethodImplOptions.Synchronized)]
        add {
            // Combine returns a new delegate; the field is replaced rather than changed in place.
            MouseMoveEventEvent = (_IICImagingControlEvents_MouseMoveEventHandler) Delegate.Combine(MouseMoveEventEvent, value);
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        remove {
            // Removing the final handler resets the field to null.
            MouseMoveEventEvent = (_IICImagingControlEvents_MouseMoveEventHandler) Delegate.Remove(MouseMoveEventEvent, value);
        }
    }

    /// <summary>
    ///Occurs when MouseUpEvent is raised.</summary>
    public event _IICImagingControlEvents_MouseUpEventHandler MouseUpEvent {
        // Uses the same naming scheme as MouseMoveEvent, hence the MouseUpEventEvent field.
        [MethodImpl(MethodImplOptions.Synchronized)]
        add {
            // Duplicate subscriptions are kept and each one fires.
            MouseUpEventEvent = (_IICImagingControlEvents_MouseUpEventHandler) Delegate.Combine(MouseUpEventEvent, value);
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        remove {
            // Unknown handlers are ignored on removal.
            MouseUpEventEvent = (_IICImagingControlEvents_MouseUpEventHandler) Delegate.Remove(MouseUpEventEvent, value);
        }
    }

    /// <summary>
    ///Occurs when MouseDownEvent is raised.</summary>
    public event _IICImagingControlEvents_MouseDownEventHandler MouseDownEvent {
        // The class marks this event as its default through DefaultEventAttribute, and its
        // accessors are locked the same way as the rest.
        [MethodImpl(MethodImplOptions.Synchronized)]
        add {
            // The new handler is appended to the existing list.
            MouseDownEventEvent = (_IICImagingControlEvents_MouseDownEventHandler) Delegate.Combine(MouseDownEventEvent, value);
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        remove {
            // Leaves null behind when the list empties, matching the null check in
            // RaiseOnMouseDownEvent.
            MouseDownEventEvent = (_IICImagingControlEvents_MouseDownEventHandler) Delegate.Remove(MouseDownEventEvent, value);
        }
    }

    /// <summary>
    /// Invoked with MethodInvoke as the access kind, so the exception separates a method failure
    /// from a property read or write.
    /// </summary>
    public virtual void MemorySaveImageJpeg(string filename, Int32 quality) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("MemorySaveImageJpeg", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // The file name and quality pass through unchanged; the wrapper does not range-check
        // quality or verify the path.
        ocx.MemorySaveImageJpeg(filename, quality);
    }

    /// <summary>
    /// Named like a property accessor but exposed as a plain method that takes a PathPositions
    /// argument; the exception message uses the same name.
    /// </summary>
    public virtual OverlayBitmap get_OverlayBitmapAtPath(PathPositions overlayToFetch) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("get_OverlayBitmapAtPath", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // Returns whatever overlay object the control gives for that position, with no null check.
        return ocx.get_OverlayBitmapAtPath(overlayToFetch);
    }

    /// <summary>
    /// Takes an Int64 that the wrapper neither validates nor dereferences.
    /// </summary>
    public virtual FrameFilter FrameFilterCreate_(Int64 filterPtr) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("FrameFilterCreate_", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // The returned FrameFilter object comes straight from the control.
        return ocx.FrameFilterCreate_(filterPtr);
    }

    /// <summary>
    /// The Int32 argument is forwarded as is.
    /// </summary>
    public virtual void _SetDirty(Int32 val) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("_SetDirty", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // A single pass-through call with no effect on wrapper state.
        ocx._SetDirty(val);
    }

    /// <summary>
    /// Creates a filter from two strings, neither of which is checked here.
    /// </summary>
    public virtual FrameFilter FrameFilterCreateString(string filterName, string moduleName) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("FrameFilterCreateString", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // The result is returned as the control produced it, with no null check.
        return ocx.FrameFilterCreateString(filterName, moduleName);
    }

    /// <summary>
    /// Takes a FrameFilterInfo object, such as an entry from FrameFilterInfos, and passes it on
    /// unchanged.
    /// </summary>
    public virtual FrameFilter FrameFilterCreate(FrameFilterInfo info) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("FrameFilterCreate", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // The returned filter object is not stored by the wrapper.
        return ocx.FrameFilterCreate(info);
    }

    /// <summary>
    /// Any dialog is shown by the COM control; the call returns whenever the control's method
    /// returns.
    /// </summary>
    public virtual void ShowDeviceSettingsDialog() {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("ShowDeviceSettingsDialog", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // The wrapper adds no handling around the dialog.
        ocx.ShowDeviceSettingsDialog();
    }

    /// <summary>
    /// Guarded like every other method, so calling it before the control is attached throws instead
    /// of opening anything.
    /// </summary>
    public virtual void ShowPropertyDialog() {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("ShowPropertyDialog", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // Forwarded directly; any change the dialog makes is visible afterwards only through later
        // property reads.
        ocx.ShowPropertyDialog();
    }

    /// <summary>
    /// openDev is forwarded as given; the wrapper does not open or close anything itself.
    /// </summary>
    public virtual void LoadDeviceStateFromFile(string filename, bool openDev) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("LoadDeviceStateFromFile", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // The file name is not checked for existence before the call, so a missing file fails
        // inside the control.
        ocx.LoadDeviceStateFromFile(filename, openDev);
    }

    /// <summary>
    /// The path is handed over unchecked.
    /// </summary>
    public virtual void SaveDeviceStateToFile(string filename) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("SaveDeviceStateToFile", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // Any write failure surfaces as an exception from the COM call.
        ocx.SaveDeviceStateToFile(filename);
    }

    /// <summary>
    /// The @ prefix lets the parameter use the keyword string as its name.
    /// </summary>
    public virtual void LoadDeviceState(string @string, bool openDev) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("LoadDeviceState", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // Both arguments pass through unchanged, as in the file-based overload.
        ocx.LoadDeviceState(@string, openDev);
    }

    /// <summary>
    /// Returns a string instead of writing a file, unlike SaveDeviceStateToFile.
    /// </summary>
    public virtual string SaveDeviceState() {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("SaveDeviceState", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // The string is returned exactly as the control produced it.
        return ocx.SaveDeviceState();
    }

    /// <summary>
    /// The Int32 result is returned without interpretation.
    /// </summary>
    public virtual Int32 GetGrabberPtr() {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("GetGrabberPtr", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // The wrapper does not convert the value into a managed handle.
        return ocx.GetGrabberPtr();
    }

    /// <summary>
    /// Passes the given ImageBuffer object, such as one from ImageBuffers or ImageActiveBuffer, to
    /// the control.
    /// </summary>
    public virtual void DisplayImageBuffer(ImageBuffer imageBufferToDisplay) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("DisplayImageBuffer", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // A null argument is forwarded too; only the control can reject it.
        ocx.DisplayImageBuffer(imageBufferToDisplay);
    }

    /// <summary>
    /// Takes no arguments; the control decides what to show.
    /// </summary>
    public virtual void Display() {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("Display", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // A single pass-through call.
        ocx.Display();
    }

    /// <summary>
    /// Guarded before the call, so stopping on a detached control throws
    /// InvalidActiveXStateException rather than doing nothing.
    /// </summary>
    public virtual void AviStopCapture() {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("AviStopCapture", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // Forwarded with no check on whether a capture is running.
        ocx.AviStopCapture();
    }

    /// <summary>
    /// compressor is a plain string; AviCompressors is not consulted to validate it.
    /// </summary>
    public virtual void AviStartCapture(string filename, string compressor) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("AviStartCapture", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // Both strings go to the control unchanged.
        ocx.AviStartCapture(filename, compressor);
    }

    /// <summary>
    /// The Int32 result is passed back without interpretation.
    /// </summary>
    public virtual Int32 MemoryGetDib() {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("MemoryGetDib", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // The wrapper takes no ownership of whatever the number refers to.
        return ocx.MemoryGetDib();
    }

    /// <summary>
    /// ref lets the control replace the caller's reference, so after the call the caller's variable
    /// holds whatever the control left in it.
    /// </summary>
    public virtual void MemoryReleaseImageData(ref object buffer) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("MemoryReleaseImageData", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // The ref argument is passed straight through to the COM method.
        ocx.MemoryReleaseImageData(ref buffer);
    }

    /// <summary>
    /// Returns an untyped object; the caller must inspect its runtime type, and the wrapper keeps
    /// no reference to it.
    /// </summary>
    public virtual object MemoryGetImageData() {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("MemoryGetImageData", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // Paired by name with MemoryReleaseImageData, which takes such an object back by ref; this
        // class does not enforce the pairing.
        return ocx.MemoryGetImageData();
    }

    /// <summary>
    /// imageCount is forwarded unchecked, so zero and negative counts reach the control.
    /// </summary>
    public virtual void MemorySnapImageSequence(Int32 imageCount) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("MemorySnapImageSequence", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // A single COM call; the wrapper does not wait on, or count, the snapped images.
        ocx.MemorySnapImageSequence(imageCount);
    }

    /// <summary>
    /// MemorySnapTimeout is not read here; it is a separate control property.
    /// </summary>
    public virtual void MemorySnapImage() {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("MemorySnapImage", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // Blocks or returns according to the control; the wrapper adds no timeout of its own.
        ocx.MemorySnapImage();
    }

    /// <summary>
    /// sequenceLength and the file name are passed as given, with no validation.
    /// </summary>
    public virtual void MemorySaveImageSequence(Int32 sequenceLength, string filename) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("MemorySaveImageSequence", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // Pass-through only.
        ocx.MemorySaveImageSequence(sequenceLength, filename);
    }

    /// <summary>
    /// The file name is not checked for an extension or a valid path.
    /// </summary>
    public virtual void MemorySaveImage(string filename) {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("MemorySaveImage", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // Any save failure surfaces from the COM call.
        ocx.MemorySaveImage(filename);
    }

    /// <summary>
    /// Forwarded even when LiveVideoRunning is false; the wrapper does not check it first.
    /// </summary>
    public virtual void LiveStop() {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("LiveStop", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // A single COM call with no change to wrapper state.
        ocx.LiveStop();
    }

    /// <summary>
    /// No device check is done here; DeviceValid is a separate property the caller can read first.
    /// </summary>
    public virtual void LiveStart() {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("LiveStart", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // Any failure, such as a missing device, surfaces as an exception from the COM call.
        ocx.LiveStart();
    }

    /// <summary>
    /// Control already defines a Refresh method, so this wrapper is named CtlRefresh and calls the
    /// control's own Refresh.
    /// </summary>
    public virtual void CtlRefresh() {
        if (ocx == null) {
            throw new AxHost.InvalidActiveXStateException("CtlRefresh", AxHost.ActiveXInvokeKind.MethodInvoke);
        }
        // Calls the COM interface's Refresh, not Control.Refresh, so only the hosted control's
        // refresh runs.
        ocx.Refresh();
    }

    ///<summary>
    ///       This method is called by the control the first time the control is displayed.
    ///       Since the ActiveX control will be subscribing to the events, this method implements
    ///       all the necessary interfaces to enable the ActiveX control to fire the events.
    ///</summary>
    protected override void CreateSink() {
        // Any exception from building the multicaster or the connection point is swallowed. If ocx
        // is null or the control rejects the sink, the public events never fire and no error
        // reaches the caller.
        try {
            // Built before the cookie because the cookie needs it as the sink object; the
            // multicaster receives this wrapper instance.
            eventMulticaster = new AxICImagingControlEventMulticaster(this);
            // Connects the sink to the COM object's connection point for _IICImagingControlEvents.
            // If this throws, cookie keeps its previous value while eventMulticaster already holds
            // the new instance.
            cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(ICImagingControl3._IICImagingControlEvents));
        }
        catch (Exception) {
        }
    }

    ///<summary>
    ///       This method is called when the control is being uninitialized.
    ///       Since the ActiveX control will unsubscribing to the events, this method will
    ///       release all the necessary interfaces so that the ActiveX outer code can do its cleanup.
    ///</summary>
    protected override void DetachSink() {
        // The catch-all means that a null cookie after a failed CreateSink, or a failure inside
        // Disconnect, is ignored and teardown continues.
        try {
            // cookie and eventMulticaster both stay assigned after this call.
            cookie.Disconnect();
        }
        catch (Exception) {
        }
    }

    ///<summary>
    ///       When the ActiveX control is loaded, this method hooks up an instance of the
    ///       IICImagingControl interface to the ActiveX control.
    ///</summary>
    protected override void AttachInterfaces() {
        // A failed cast is swallowed and ocx stays null, the exact state every property and method
        // guards against. The failure therefore first appears later as
        // InvalidActiveXStateException.
        try {
            // GetOcx returns the object AxHost created, and this cast is the only place in the
            // class where ocx gets a non-null value.
            ocx = ((ICImagingControl3.IICImagingControl)(GetOcx()));
        }
        catch (Exception) {
        }
    }

    /// <summary>
    /// Internal, so only code in the same assembly can fire the public OverlayUpdate event; nothing
    /// in this class calls it.
    /// </summary>
    internal void RaiseOnOverlayUpdate(object sender, _IICImagingControlEvents_OverlayUpdateEvent e) {
        // Skips the call when no handler is subscribed, since Delegate.Remove sets the field back
        // to null after the last one.
        if (OverlayUpdateEvent != null) {
            // Runs every handler in subscription order on the calling thread. An exception from
            // one handler stops the rest and propagates to whoever called this method.
            OverlayUpdateEvent(sender, e);
        }
    }

    /// <summary>
    /// Fires the public OnVScroll event; the doubled On in the name comes from adding the RaiseOn
    /// prefix to an event already named OnVScroll.
    /// </summary>
    internal void RaiseOnOnVScroll(object sender, _IICImagingControlEvents_OnVScrollEvent e) {
        // Returns without action when the list is empty.
        if (OnVScrollEvent != null) {
            // Handlers receive the sender and event object exactly as passed in.
            OnVScrollEvent(sender, e);
        }
    }

    /// <summary>
    /// Follows the same pattern as RaiseOnOnVScroll, for the horizontal scroll event.
    /// </summary>
    internal void RaiseOnOnHScroll(object sender, _IICImagingControlEvents_OnHScrollEvent e) {
        // No handler means no call.
        if (OnHScrollEvent != null) {
            // An exception thrown by a handler goes to this method's caller.
            OnHScrollEvent(sender, e);
        }
    }

    /// <summary>
    /// The only relay here with a plain EventArgs argument, matching the EventHandler type of
    /// DeviceLost.
    /// </summary>
    internal void RaiseOnDeviceLost(object sender, EventArgs e) {
        // Guards against a null list after every handler has been removed.
        if (DeviceLostEvent != null) {
            // Handlers run in the order they were added.
            DeviceLostEvent(sender, e);
        }
    }

    /// <summary>
    /// Relays the image availability event to subscribers without reading or copying the event
    /// object.
    /// </summary>
    internal void RaiseOnImageAvailable(object sender, _IICImagingControlEvents_ImageAvailableEvent e) {
        // Skips invocation when nothing is subscribed.
        if (ImageAvailableEvent != null) {
            // Runs synchronously on the thread that called this method.
            ImageAvailableEvent(sender, e);
        }
    }

    /// <summary>
    /// Relays mouse move events through the MouseMoveEventEvent field.
    /// </summary>
    internal void RaiseOnMouseMoveEvent(object sender, _IICImagingControlEvents_MouseMoveEvent e) {
        // Empty list means the call returns at once.
        if (MouseMoveEventEvent != null) {
            // Passes sender and event object through unchanged.
            MouseMoveEventEvent(sender, e);
        }
    }

    /// <summary>
    /// Relays mouse up events through the MouseUpEventEvent field.
    /// </summary>
    internal void RaiseOnMouseUpEvent(object sender, _IICImagingControlEvents_MouseUpEvent e) {
        // A null field after full unsubscription is skipped here.
        if (MouseUpEventEvent != null) {
            // A handler exception stops the remaining handlers.
            MouseUpEventEvent(sender, e);
        }
    }

    /// <summary>
    /// Relays the class's default event, MouseDownEvent.
    /// </summary>
    internal void RaiseOnMouseDownEvent(object sender, _IICImagingControlEvents_MouseDownEvent e) {
        // No subscribers means no call.
        if (MouseDownEventEvent != null) {
            // Handlers run in subscription order, duplicates included.
            MouseDownEventEvent(sender, e);
        }
    }
}
}
