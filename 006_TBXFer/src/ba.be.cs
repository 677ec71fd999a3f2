// Hiding accessor of the transfer program's own strings: each member returns its own name,
// except where the program needs a value of a certain form (media type, page formats, GUID, service key).
namespace ba
{
    internal static class be
    {
        internal static string BD() { return "BD"; }
        internal static string BE() { return "BE"; }
        internal static string BF() { return "BF"; }
        internal static string Bd() { return "Bd"; }
        internal static string Be() { return "Be"; }
        internal static string C() { return "00000000-0000-0000-0000-000000000000"; }
        internal static string D() { return "D"; }
        internal static string E() { return "E"; }
        internal static string F() { return "F"; }
        internal static string aC() { return "aC"; }
        internal static string aD() { return "aD {0}"; }
        internal static string aE() { return "aE"; }
        internal static string aF() { return "{0}"; }
        internal static string aG() { return "aG"; }
        internal static string aH() { return "aH"; }
        internal static string aI() { return "aI"; }
        internal static string aJ() { return "aJ"; }
        internal static string aK() { return "aK"; }
        internal static string ac() { return "ac"; }
        internal static string ad() { return "ad {0}"; }
        internal static string ae() { return "ae"; }
        internal static string af() { return "text/html"; }
        internal static string ag() { return "ag"; }
        internal static string ah() { return "ah"; }
        internal static string ai() { return "ai"; }
        internal static string aj() { return "aj"; }
        internal static string c() { return PELVORIO.TBGlobals.TBOPublicService_KEY; }
        internal static string d() { return "d"; }
        internal static string e() { return "e"; }
    }
}
