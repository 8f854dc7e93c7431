namespace BRARERIX.Imaging
{
    class Util
    {
    }
}
