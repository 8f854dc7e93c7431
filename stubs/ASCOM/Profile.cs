// Stand-in for the astronomy platform's driver profile (ASCOM.Helper.Profile): driver registration in the registry.
using Microsoft.Win32;

namespace ASCOM.Helper
{
    public class Profile
    {
        public string DeviceTypeV { get; set; }

        string DriversKey
        {
            get { return @"Software\ASCOM\" + DeviceTypeV + " Drivers"; }
        }

        public void Register(string DriverID, string DescriptiveName)
        {
            using (RegistryKey key = Registry.LocalMachine.CreateSubKey(DriversKey + @"\" + DriverID))
            {
                key.SetValue("", DescriptiveName);
            }
        }

        public void Unregister(string DriverID)
        {
            using (RegistryKey key = Registry.LocalMachine.OpenSubKey(DriversKey, true))
            {
                if (key != null)
                {
                    key.DeleteSubKeyTree(DriverID, false);
                }
            }
        }
    }
}
