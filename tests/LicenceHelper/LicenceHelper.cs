// Test helper: the tests begin behind the imaging control's licence check. For this test process only, a
// Harmony prefix skips ICImagingControl.InitLicense; everything else runs as the programs join it.
using System.Reflection;
using BRARERIX.Imaging;
using HarmonyLib;

public static class LicenceHelper
{
    private static bool s_Begun;

    public static void BeginBehindLicenceCheck()
    {
        lock (typeof(LicenceHelper))
        {
            if (s_Begun) return;
            MethodInfo initLicense = typeof(ICImagingControl).GetMethod("InitLicense", BindingFlags.Instance | BindingFlags.NonPublic);
            new Harmony("tests.licence").Patch(initLicense, prefix: new HarmonyMethod(typeof(LicenceHelper), nameof(SkipCall)));
            s_Begun = true;
        }
    }

    private static bool SkipCall()
    {
        return false;
    }
}
