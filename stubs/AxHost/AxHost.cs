// Stand-in for System.Windows.Forms.AxHost (ActiveX hosting): Mono's AxHost cannot host controls and there is no COM,
// so this host makes the stand-in camera control for its CLSID and connects the event sink to it.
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
