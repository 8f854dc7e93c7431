/*
 * Finds the install folder of a registered in-process COM server through its CLSID entry under
 * HKEY_CLASSES_ROOT, then loads two native helper libraries from that folder when a derived
 * instance is built. Disposal or finalization frees them again, and derived classes reach the
 * loaded module through Library.
 */
using System;
using Microsoft.Win32;
using System.Runtime.InteropServices;

namespace BRARERIX.Imaging
{
    /// <summary>
    /// ImagingControl Plugin Interop.
    /// </summary>
    abstract class LegacyPlugin : IDisposable
    {
        [DllImport("kernel32.dll")]
        static extern IntPtr LoadLibrary(string fileName);

        [DllImport("kernel32.dll")]
        static extern bool FreeLibrary(IntPtr lib);

        /// <summary>
        /// Query OCX installation path.
        /// </summary>
        protected string getOCXPath()
        {
            String TheOCXpath = "";
            //Search the registry
            RegistryKey key = Registry.ClassesRoot.OpenSubKey("CLSID\\{E0110BE7-EBF0-4612-B2F8-817194557141}\\InprocServer32");
            // The default value of InprocServer32 holds the full file path; cutting after the last
            // backslash keeps the separator, so C:\X\a.ocx becomes C:\X\ and a file name can be
            // appended directly.
            if (key != null)
            {
                //if found
                TheOCXpath = (String)key.GetValue("");
                //remove the file name, we just need the folder
                TheOCXpath = TheOCXpath.Substring(0, TheOCXpath.LastIndexOf('\\') + 1);
            }
            //Not found
            else
            {
                // When the key is missing, a modal error box is shown and the empty string is
                // returned.
                System.Windows.Forms.MessageBox.Show("Failed to query type library.\nPlease reinstall the SDK.", "Installation Problem",System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
            }
            return TheOCXpath;
        }

        /// <summary>
        /// Load the libraries.
        /// </summary>
        protected LegacyPlugin()
        {
            string path = getOCXPath();

            DSHOW = LoadLibrary(path + "BRARERIX_DShowLib07_vc71.dll"); 
            UDSHL = LoadLibrary(path + "BRARERIX_UDSHL07_vc71.dll");
        }

        ~LegacyPlugin()
        {
            Dispose();
        }

        /// <summary>
        /// Free the handles.
        /// </summary>
        public void Dispose()
        {
            // UDSHL doubles as the loaded flag, so once it is zeroed, later calls from Dispose or
            // the finalizer return here.
            if (UDSHL == IntPtr.Zero) return;

            FreeLibrary(UDSHL);
            FreeLibrary(DSHOW);
             
            UDSHL = IntPtr.Zero;
            DSHOW = IntPtr.Zero;
            PTRDLL = IntPtr.Zero;
        }


        IntPtr UDSHL = IntPtr.Zero;
        IntPtr DSHOW = IntPtr.Zero;
        IntPtr PTRDLL = IntPtr.Zero;

        /// <summary>
        /// UDSHL handle.
        /// </summary>
        protected IntPtr Library
        {
            get
            {
                if (DSHOW == IntPtr.Zero)
                    throw new InvalidOperationException("BRARERIX_DSHOWLIB is not loaded");
                if (UDSHL == IntPtr.Zero)
                    throw new InvalidOperationException("BRARERIX_UDSHL is not loaded");
                return UDSHL;
            }
        }
    }
}
