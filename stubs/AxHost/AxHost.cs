// Stand-in for System.Windows.Forms.AxHost (ActiveX hosting): Mono's AxHost cannot host controls and there is no COM,
// so this host makes the stand-in camera control for its CLSID, connects the event sink to it and passes it the mouse.
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxICImagingControl3
{
    public abstract class AxHost : Control, ISupportInitialize
    {
        private readonly Guid clsid;
        private object instance;

        protected AxHost(string clsid)
        {
            this.clsid = new Guid(clsid);
            // Registered as a setup registers an in-process COM server: the class's entry names its file.
            using (Microsoft.Win32.RegistryKey key = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(@"CLSID\{" + clsid.ToUpperInvariant() + @"}\InprocServer32"))
                key.SetValue("", typeof(StandInCamera.CameraControl).Assembly.Location.Replace('/', '\\'));
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
            CreateOcx();
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            CreateOcx();
            base.OnHandleCreated(e);
        }

        private void CreateOcx()
        {
            if (instance != null)
                return;
            if (clsid != StandInCamera.CameraControl.Clsid)
                throw new COMException("Class not registered", unchecked((int)0x80040154));
            instance = new StandInCamera.CameraControl();
            AttachInterfaces();
            CreateSink();
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            PassMouse(e, (camera, button, shift, x, y) => camera.MouseDown(button, shift, x, y));
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            PassMouse(e, (camera, button, shift, x, y) => camera.MouseUp(button, shift, x, y));
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            PassMouse(e, (camera, button, shift, x, y) => camera.MouseMove(button, shift, x, y));
        }

        // Buttons as left 1, right 2, middle 4; keys as shift 1, control 2, alt 4.
        private void PassMouse(MouseEventArgs e, Action<StandInCamera.CameraControl, int, int, short, short> pass)
        {
            int button = ((e.Button & MouseButtons.Left) != 0 ? 1 : 0) | ((e.Button & MouseButtons.Right) != 0 ? 2 : 0) | ((e.Button & MouseButtons.Middle) != 0 ? 4 : 0);
            int shift = ((ModifierKeys & Keys.Shift) != 0 ? 1 : 0) | ((ModifierKeys & Keys.Control) != 0 ? 2 : 0) | ((ModifierKeys & Keys.Alt) != 0 ? 4 : 0);
            if (instance is StandInCamera.CameraControl camera)
                pass(camera, button, shift, (short)e.X, (short)e.Y);
        }

        public object GetOcx()
        {
            return instance;
        }

        protected virtual void AttachInterfaces()
        {
        }

        protected virtual void CreateSink()
        {
        }

        protected virtual void DetachSink()
        {
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && instance != null)
            {
                DetachSink();
                (instance as IDisposable)?.Dispose();
                instance = null;
            }
            base.Dispose(disposing);
        }

        public enum ActiveXInvokeKind
        {
            MethodInvoke,
            PropertyGet,
            PropertySet
        }

        public class InvalidActiveXStateException : Exception
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base(name + " (" + kind + ") cannot be used while the ActiveX control is not created.")
            {
            }
        }

        [AttributeUsage(AttributeTargets.Class, Inherited = false)]
        public sealed class ClsidAttribute : Attribute
        {
            public ClsidAttribute(string clsid)
            {
                Value = clsid;
            }

            public string Value { get; }
        }

        public class ConnectionPointCookie
        {
            private StandInCamera.CameraControl source;
            private readonly int cookie;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                this.source = source as StandInCamera.CameraControl;
                if (this.source == null || !eventInterface.IsInstanceOfType(sink))
                    throw new ArgumentException("The source has no connection point for " + eventInterface.Name + ".");
                cookie = this.source.Advise(sink);
            }

            public void Disconnect()
            {
                source?.Unadvise(cookie);
                source = null;
            }
        }
    }
}
