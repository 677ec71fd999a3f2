/*
 * Encrypts and decrypts with AES using a key and IV fixed at construction and the provider's
 * default CBC mode with PKCS7 padding. The byte overloads write data through a CryptoStream into a
 * MemoryStream and read that buffer only after FlushFinalBlock. The string overloads wrap them,
 * turning UTF-8 text into Base64 ciphertext and back, so a string encrypted here decrypts only
 * with the same key and IV.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace SolvoLor
{
    public class TBAes
    {
        private byte[] m_Key = null;
        private byte[] m_IV = null;


        /// <summary>
        /// Lengths are checked in characters, and ASCII encoding yields one byte per character, so
        /// 16, 24 or 32 characters give a 128-, 192- or 256-bit key, and the 16-character IV
        /// matches the 16-byte AES block.
        /// </summary>
        public TBAes(string Key, string InitVector)
        {
            if (Key.Length != 16 && Key.Length != 24 && Key.Length != 32)
            {
                throw new Exception(Strings.StringTable.InvalidKeySizeMessage());
            }

            if (InitVector.Length != 16)
            {
                throw new Exception(Strings.StringTable.InvalidIvSizeMessage());
            }

            m_Key = Encoding.ASCII.GetBytes(Key);
            m_IV = Encoding.ASCII.GetBytes(InitVector);
        }


        /// <summary>
        /// Output is a whole number of 16-byte blocks because of the padding: 20 input bytes give
        /// 32, 16 give 32, and an empty array gives one 16-byte block.
        /// </summary>
        public byte[] Encrypt(byte[] Data)
        {

            AesCryptoServiceProvider objAES = null;
            CryptoStream objStream = null;
            MemoryStream objMemoryStream = null;

            try
            {
                objAES = new AesCryptoServiceProvider();
                objMemoryStream = new MemoryStream();
                objStream = new CryptoStream(objMemoryStream, objAES.CreateEncryptor(m_Key, m_IV), CryptoStreamMode.Write);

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
        /// Input must be whole 16-byte blocks produced with the same key and IV; otherwise
        /// FlushFinalBlock fails the padding check and a CryptographicException reaches the caller.
        /// </summary>
        public byte[] Decrypt(byte[] Data)
        {
            AesCryptoServiceProvider objAES = null;
            CryptoStream objStream = null;
            MemoryStream objMemoryStream = null;

            try
            {
                objAES = new AesCryptoServiceProvider();
                objMemoryStream = new MemoryStream();
                objStream = new CryptoStream(objMemoryStream, objAES.CreateDecryptor(m_Key, m_IV), CryptoStreamMode.Write);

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
            byte[] objBytes;
            string strValue = null;

            try
            {
                objBytes = Convert.FromBase64String(Data);
                strValue = Encoding.UTF8.GetString(Decrypt(objBytes));
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return strValue;
        }
    }
}
