/*
 * Encrypts and decrypts with Triple DES using a key and IV fixed at construction and the
 * provider's default CBC mode with PKCS7 padding. The byte overloads stream data through a
 * CryptoStream into a MemoryStream and read the buffer only after FlushFinalBlock. The string
 * overloads wrap them, turning UTF-8 text into Base64 ciphertext and back, mirroring TBAes apart
 * from the algorithm and the sizes it accepts.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace SolvoLor
{
    public class TBTripleDes
    {
        private byte[] m_Key = null;
        private byte[] m_IV = null;


        /// <summary>
        /// ASCII gives one byte per character, so 16 characters make a two-key and 24 a three-key
        /// Triple DES key, and the 8-character IV matches the 8-byte block size.
        /// </summary>
        public TBTripleDes(string Key, string InitVector)
        {
            if (Key.Length != 16 && Key.Length != 24)
            {
                throw new Exception(Strings.StringTable.InvalidKeySizeMessage());
            }

            if (InitVector.Length != 8)
            {
                throw new Exception(Strings.StringTable.InvalidIvSizeMessage());
            }

            m_Key = Encoding.ASCII.GetBytes(Key);
            m_IV = Encoding.ASCII.GetBytes(InitVector);
        }


        /// <summary>
        /// Output is a whole number of 8-byte blocks because of the padding: 10 input bytes give
        /// 16, 8 give 16, and an empty array gives one 8-byte block.
        /// </summary>
        public byte[] Encrypt(byte[] Data)
        {

            TripleDESCryptoServiceProvider objCrypto = null;
            CryptoStream objStream = null;
            MemoryStream objMemoryStream = null;

            try
            {
                objCrypto = new TripleDESCryptoServiceProvider();
                objMemoryStream = new MemoryStream();
                objStream = new CryptoStream(objMemoryStream, objCrypto.CreateEncryptor(m_Key, m_IV), CryptoStreamMode.Write);

                objStream.Write(Data, 0, Data.Length);
                // Without this call the last partial block and its padding stay inside the
                // transform, and ToArray would return a truncated result.
                objStream.FlushFinalBlock();

                return objMemoryStream.ToArray();
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            finally
            {
                if (objStream != null)
                {
                    objStream.Close();
                }

                if (objMemoryStream != null)
                {
                    objMemoryStream.Close();
                }
            }
        }

        public string Encrypt(string Data)
        {
            byte[] objBytes;
            string strValue = null;

            try
            {
                objBytes = Encoding.UTF8.GetBytes(Data);
                strValue = Convert.ToBase64String(Encrypt(objBytes));
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return strValue;
        }

        /// <summary>
        /// Input must be whole 8-byte blocks produced with the same key and IV; otherwise
        /// FlushFinalBlock fails the padding check and a CryptographicException reaches the caller.
        /// </summary>
        public byte[] Decrypt(byte[] Data)
        {
            TripleDESCryptoServiceProvider objCrypto = null;
            CryptoStream objStream = null;
            MemoryStream objMemoryStream = null;

            try
            {
                objCrypto = new TripleDESCryptoServiceProvider();
                objMemoryStream = new MemoryStream();
                objStream = new CryptoStream(objMemoryStream, objCrypto.CreateDecryptor(m_Key, m_IV), CryptoStreamMode.Write);

                objStream.Write(Data, 0, Data.Length);
                objStream.FlushFinalBlock();

                return objMemoryStream.ToArray();
            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            finally
            {
                if (objStream != null)
                {
                    objStream.Close();
                }

                if (objMemoryStream != null)
                {
                    objMemoryStream.Close();
                }
            }
        }

        /// <summary>
        /// Expects the Base64 output of Encrypt(string); text that is not valid Base64 throws a
        /// FormatException before any decryption happens.
        /// </summary>
        public string Decrypt(string Data)
        {
            byte[] arrBytes;
            string strValue = null;

            try
            {
                arrBytes = Convert.FromBase64String(Data);
                strValue = Encoding.UTF8.GetString(Decrypt(arrBytes));
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return strValue;
        }
    }
}
