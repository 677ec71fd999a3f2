// Hiding accessor of ProcessScript's own strings: each key returns itself, except where the
// program needs a value of a certain form (the decimal separator, the handler method name).
namespace BA
{
    internal static class HH
    {
        internal static string GetString00322(string key)
        {
            switch (key)
            {
                case "ProcessScript27": return ".";
                case "ProcessScript28": return "DeleteFile";
                default: return key;
            }
        }

        internal static string cX() { return "cX"; }
    }
}
