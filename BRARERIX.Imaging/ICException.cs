using System.Runtime.InteropServices;

namespace BRARERIX.Imaging
{
    /// The error the ImagingControl raises for a failed call of the camera control.
    public class ICException : System.Exception
    {
        internal ICException(COMException ex) : base(ex.Message, ex)
        {
        }
    }

    /// Designer editor of the device and format properties.
    public class ICNetControl_UIEditor : System.Drawing.Design.UITypeEditor
    {
    }

    /// Designer editor of the VCD properties.
    public class ICNetControl_UIVCDEditor : System.Drawing.Design.UITypeEditor
    {
    }
}
