/*
 * Supplies the error messages and the Base32 alphabet from a single byte array that the static
 * constructor transforms once in place. Each accessor returns its cached string or calls
 * GetString, which turns a fixed slice of the array into UTF-8 text and stores it in CachedStrings
 * for later calls.
 */
using System.Runtime.InteropServices;
using System.Text;

namespace Strings
{
    [StructLayout(LayoutKind.Auto, CharSet = CharSet.Auto)]
    internal class StringTable
    {
        internal static byte[] EncryptedData;
        internal static string[] CachedStrings;

        static StringTable()
        {
            CachedStrings = new string[4];
            EncryptedData = new byte[] { 227, 197, 222, 200, 194, 198, 200, 141, 233, 230, 249, 129, 213, 215, 193, 198, 211, 221, 209, 220, 218, 158, 245, 211, 196, 210, 220, 216, 210, 151, 253, 219, 227, 255, 225, 232, 226, 230, 246, 236, 246, 234, 239, 239, 166, 209, 225, 230, 238, 244, 234, 184, 223, 221, 223, 217, 215, 213, 215, 217, 223, 221, 223, 216, 164, 187, 185, 187, 189, 187, 185, 187, 181, 187, 185, 187, 212, 212, 208, 208, 204, 204, 192, 192, 183, 145, 138, 156, 158, 154, 148, 209, 180, 150, 135, 144, 234, 248, 250, 233, 157, 187, 190, 164, 172, 164, 225 };
            for (int i = 0; i < EncryptedData.Length; i++)
            {
                // Each byte is XORed with its index and a fixed constant; the static constructor
                // runs once per type, so the array is transformed exactly once, before any
                // accessor reads it.
                EncryptedData[i] = (byte)((EncryptedData[i] ^ i) ^ 170);
            }
        }

        /// <summary>
        /// Offset and length count bytes, and the four slices are contiguous: 0 to 21, 22 to 51, 52
        /// to 83 and 84 to 106.
        /// </summary>
        private static string GetString(int index, int offset, int length)
        {
            string value = Encoding.UTF8.GetString(EncryptedData, offset, length);
            CachedStrings[index] = value;
            return value;
        }

        public static string InvalidKeySizeMessage()
        {
            return CachedStrings[0] ?? GetString(0, 0, 22);
        }

        public static string InvalidIvSizeMessage()
        {
            return CachedStrings[1] ?? GetString(1, 22, 30);
        }

        public static string Base32Alphabet()
        {
            return CachedStrings[2] ?? GetString(2, 52, 32);
        }

        public static string InvalidBase32CharMessage()
        {
            return CachedStrings[3] ?? GetString(3, 84, 23);
        }
    }
}
