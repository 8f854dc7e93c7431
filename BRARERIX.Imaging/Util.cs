namespace BRARERIX.Imaging
{
    unsafe partial class Util
    {
        // The subtype GUID stands first in a FrameTypeInfo.
        internal static System.Guid SystemGuidFromWinGUID(void* guid)
        {
            return *(System.Guid*)guid;
        }

        // Copies the string into a buffer of bufferLength UTF-16 characters, cut to fit and zero-terminated.
        internal static void CopySystemStringToBuffer(string text, ushort* buffer, uint bufferLength)
        {
            int length = System.Math.Min(text.Length, (int)bufferLength - 1);
            for (int i = 0; i < length; i++)
            {
                buffer[i] = text[i];
            }
            buffer[length] = 0;
        }
    }
}
