// Hiding accessor of ProcessScript's own strings: each key returns itself, except where the
// program needs a value of a certain form (the decimal separator, the handler method name, the
// formats it fills: messages, the compiler's user-table DataSet class, data-store keys).
namespace BA
{
    internal static class HH
    {
        internal static string GetString00322(string key)
        {
            switch (key)
            {
                case "ProcessScript3": return "ProcessScript3 {0}";
                case "ProcessScript13": return "ProcessScript13 {0}";
                case "ProcessScript14": return "UT_{0}";
                case "ProcessScript16": return "{0}";
                case "ProcessScript17": return "{0}";
                case "ProcessScript27": return ".";
                case "ProcessScript28": return "DeleteFile";
                default: return key;
            }
        }

        internal static string cX() { return "cX"; }
    }
}
