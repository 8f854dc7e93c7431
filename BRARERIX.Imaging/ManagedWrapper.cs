/*
 * Exposes Module's initialize and terminate calls as static methods that each return the call's
 * result, or 0 after printing any exception's message to the console.
 */
using System;

namespace BRARERIX.Imaging
{
    public class ManagedWrapper
    {

        public static int minitialize()
        {
            int retVal = 1;
            try
            {
                retVal = Module.__crt_dll_initialize();

            }
            catch (Exception ex)
            {
                Console.WriteLine(ex.Message);
                // 0 marks the exception case for the caller, and the exception itself is not
                // rethrown.
                retVal = 0;
            }

            return retVal;
        }

        public static int mterminate()
        {
            int retVal = 1;
            try
            {
                retVal = Module.__crt_dll_terminate();

            }
            catch (Exception ex)
            {
                Console.WriteLine(ex.Message);
                // Handled the same way as in minitialize, so callers check both results alike.
                retVal = 0;
            }

            return retVal;
        }
    }
}
