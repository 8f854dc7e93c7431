namespace AxICImagingControl3{
using ICImagingControl3;
using System;

public delegate void _IICImagingControlEvents_MouseDownEventHandler(object sender, _IICImagingControlEvents_MouseDownEvent e);

public class _IICImagingControlEvents_MouseDownEvent {
    public int button;
    public int shift;
    public short xPos;
    public short yPos;

    public _IICImagingControlEvents_MouseDownEvent(int button, int shift, short xPos, short yPos) {
        this.button = button;
        this.shift = shift;
        this.xPos = xPos;
        this.yPos = yPos;
    }
}

public delegate void _IICImagingControlEvents_MouseUpEventHandler(object sender, _IICImagingControlEvents_MouseUpEvent e);

public class _IICImagingControlEvents_MouseUpEvent {
    public int button;
    public int shift;
    public short xPos;
    public short yPos;

    public _IICImagingControlEvents_MouseUpEvent(int button, int shift, short xPos, short yPos) {
        this.button = button;
        this.shift = shift;
        this.xPos = xPos;
        this.yPos = yPos;
    }
}

public delegate void _IICImagingControlEvents_MouseMoveEventHandler(object sender, _IICImagingControlEvents_MouseMoveEvent e);

public class _IICImagingControlEvents_MouseMoveEvent {
    public int button;
    public int shift;
    public short xPos;
    public short yPos;

    public _IICImagingControlEvents_MouseMoveEvent(int button, int shift, short xPos, short yPos) {
        this.button = button;
        this.shift = shift;
        this.xPos = xPos;
        this.yPos = yPos;
    }
}

public delegate void _IICImagingControlEvents_ImageAvailableEventHandler(object sender, _IICImagingControlEvents_ImageAvailableEvent e);

public class _IICImagingControlEvents_ImageAvailableEvent {
    public int bufferIndex;

    public _IICImagingControlEvents_ImageAvailableEvent(int bufferIndex) {
        this.bufferIndex = bufferIndex;
    }
}

public delegate void _IICImagingControlEvents_OnHScrollEventHandler(object sender, _IICImagingControlEvents_OnHScrollEvent e);

public class _IICImagingControlEvents_OnHScrollEvent {
    public int xPos;
    public int yPos;

    public _IICImagingControlEvents_OnHScrollEvent(int xPos, int yPos) {
        this.xPos = xPos;
        this.yPos = yPos;
    }
}

public delegate void _IICImagingControlEvents_OnVScrollEventHandler(object sender, _IICImagingControlEvents_OnVScrollEvent e);

public class _IICImagingControlEvents_OnVScrollEvent {
    public int xPos;
    public int yPos;

    public _IICImagingControlEvents_OnVScrollEvent(int xPos, int yPos) {
        this.xPos = xPos;
        this.yPos = yPos;
    }
}

public delegate void _IICImagingControlEvents_OverlayUpdateEventHandler(object sender, _IICImagingControlEvents_OverlayUpdateEvent e);

public class _IICImagingControlEvents_OverlayUpdateEvent {
    public OverlayBitmap overlay;
    public double sampleStartTime;
    public double sampleEndTime;

    public _IICImagingControlEvents_OverlayUpdateEvent(OverlayBitmap overlay, double sampleStartTime, double sampleEndTime) {
        this.overlay = overlay;
        this.sampleStartTime = sampleStartTime;
        this.sampleEndTime = sampleEndTime;
    }
}

public class AxICImagingControlEventMulticaster : ICImagingControl3._IICImagingControlEvents {
    private AxICImagingControl parent;

    public AxICImagingControlEventMulticaster(AxICImagingControl parent) {
        this.parent = parent;
    }

    public virtual void MouseDown(int button, int shift, short xPos, short yPos) {
        parent.RaiseOnMouseDownEvent(parent, new _IICImagingControlEvents_MouseDownEvent(button, shift, xPos, yPos));
    }

    public virtual void MouseUp(int button, int shift, short xPos, short yPos) {
        parent.RaiseOnMouseUpEvent(parent, new _IICImagingControlEvents_MouseUpEvent(button, shift, xPos, yPos));
    }

    public virtual void MouseMove(int button, int shift, short xPos, short yPos) {
        parent.RaiseOnMouseMoveEvent(parent, new _IICImagingControlEvents_MouseMoveEvent(button, shift, xPos, yPos));
    }

    public virtual void ImageAvailable(int bufferIndex) {
        parent.RaiseOnImageAvailable(parent, new _IICImagingControlEvents_ImageAvailableEvent(bufferIndex));
    }

    public virtual void DeviceLost() {
        parent.RaiseOnDeviceLost(parent, EventArgs.Empty);
    }

    public virtual void OnHScroll(int xPos, int yPos) {
        parent.RaiseOnOnHScroll(parent, new _IICImagingControlEvents_OnHScrollEvent(xPos, yPos));
    }

    public virtual void OnVScroll(int xPos, int yPos) {
        parent.RaiseOnOnVScroll(parent, new _IICImagingControlEvents_OnVScrollEvent(xPos, yPos));
    }

    public virtual void OverlayUpdate(OverlayBitmap overlay, double sampleStartTime, double sampleEndTime) {
        parent.RaiseOnOverlayUpdate(parent, new _IICImagingControlEvents_OverlayUpdateEvent(overlay, sampleStartTime, sampleEndTime));
    }
}
}
