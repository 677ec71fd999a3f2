/*
 * Converts bytes to and from Base32 text using a 32-character alphabet taken from StringTable.
 * Both directions expand values into arrays holding one bit per byte, most significant bit first,
 * then regroup them: 8-bit groups into 5-bit character indices when encoding, 5-bit indices back
 * into 8-bit bytes when decoding. ToBits, ByteToBits and BitsToByte are the shared helpers for
 * this bit handling.
 */
using System;
using System.Collections.Generic;
using System.Text;

namespace SolvoLor
{
    public class TBBase32
    {

        /// <summary>
        /// The character at position n stands for the 5-bit value n, so this string needs at least
        /// 32 characters for every index to resolve.
        /// </summary>
        private string Base32Chars = null;


        public TBBase32()
        {
            Base32Chars = Strings.StringTable.Base32Alphabet();
        }


        /// <summary>
        /// No padding characters are appended; each started 5-bit group gives one character, e.g.
        /// the single byte 0xFF gives bits 11111111, extended to 1111111100, which are indices 31
        /// and 28.
        /// </summary>
        public string ToBase32String(byte[] inArray)
        {
            byte[] arrBits;
            byte[] arrByte = new byte[5];

            StringBuilder strValue = new StringBuilder();

            try
            {
                //<Convert bytes to bits>
                arrBits = ToBits(inArray);

                if (arrBits.Length % 5 != 0)
                {
                    // Array.Resize fills the added slots with zero, so the last group is completed
                    // with zero bits.
                    Array.Resize(ref arrBits, arrBits.Length + (5 - (arrBits.Length % 5)));
                }
                //</Convert bytes to bits>

                //<Convert 5 bits to 8 bits, find corrsponding base32 character>
                for (int iCounter = 0; iCounter <= arrBits.GetUpperBound(0); iCounter += 5)
                {
                    Array.Copy(arrBits, iCounter, arrByte, 0, 5);
                    strValue.Append(Base32Chars[BitsToByte(arrByte)]);
                }

            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return strValue.ToString();
        }


        /// <summary>
        /// Matching is case-insensitive through ToUpper, and an empty string returns an empty
        /// array.
        /// </summary>
        public byte[] FromBase32String(string Value)
        {
            byte[] arrByte = new byte[5];
            // Bits of all characters, one bit per byte
            List<byte> arrBits = new List<byte>();
            // Concatenate and encode each 8 bits to a single byte
            List<byte> arrValue = new List<byte>();
            int intIndex = 0;

            try
            {
                foreach (char chrChar in Value.ToUpper().ToCharArray())
                {
                    intIndex = Base32Chars.IndexOf(chrChar);

                    if (intIndex == -1)
                    {
                        throw new Exception(Strings.StringTable.InvalidBase32CharMessage());
                    }

                    // ByteToBits returns 8 bits, and an index below 32 has its top three bits
                    // zero, so skipping them keeps the 5 significant bits.
                    Array.Copy(ByteToBits((byte)intIndex), 3, arrByte, 0, 5);
                    arrBits.AddRange(arrByte);
                }

                // While arrBits.Count % 8 != 0 remove the last element
                while (arrBits.Count % 8 != 0)
                {
                    arrBits.RemoveAt(arrBits.Count - 1);
                }

                arrByte = new byte[8];

                //<Encode bits to corresponding bytes>
                for (int iCounter = 0; iCounter <= arrBits.Count - 1; iCounter += 8)
                {
                    Array.Copy(arrBits.ToArray(), iCounter, arrByte, 0, 8);
                    arrValue.Add(BitsToByte(arrByte));
                }
                //</Encode bits to corresponding bytes>

            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            // Return bytes
            return arrValue.ToArray();
        }


        private byte[] ToBits(byte[] Value)
        {
            byte[] arrValue = null;

            if (Value.Length == 0)
            {
                arrValue = new byte[] { };
            }
            else
            {
                arrValue = new byte[Value.Length * 8];

                for (int iIndex = 0; iIndex <= Value.GetUpperBound(0); iIndex++)
                {
                    Array.Copy(ByteToBits(Value[iIndex]), 0, arrValue, iIndex * 8, 8);
                }
            }

            return arrValue;
        }


        /// <summary>
        /// Fills from the last slot backwards, so index 0 holds the most significant bit: 5 becomes
        /// 0,0,0,0,0,1,0,1.
        /// </summary>
        private byte[] ByteToBits(byte Value)
        {
            byte[] arrValue = new byte[8];

            for (int i = 7; i >= 0; i--)
            {
                arrValue[i] = (byte)(Value & 1);
                Value >>= 1;
            }

            return arrValue;
        }


        /// <summary>
        /// Reverses ByteToBits for any array length up to 8: the five bits 1,1,1,0,0 give 28, and
        /// eight bits give a value from 0 to 255.
        /// </summary>
        private byte BitsToByte(byte[] Bits)
        {
            byte objValue = 0;

            for (int iIndex = 0; iIndex <= Bits.GetUpperBound(0); iIndex++)
            {
                objValue = (byte)((objValue << 1) | Bits[iIndex]);
            }
            return objValue;
        }
    }
}
