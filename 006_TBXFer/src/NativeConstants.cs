namespace TBXFer
{
    internal static class NativeConstants
    {
        public const int CS_NOCLOSE = 0x0200;
    }
}
