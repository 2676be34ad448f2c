using System;
using System.Security.Cryptography;
using System.Text;

namespace VellaZa.Suite.Core.Cryptography
{
    /// <summary>
    /// Provides a layer of abstraction on top of the Rijndael cryptography API.
    /// </summary>
    public class Coding
    {
        /// <summary>
        /// Converts a String into its Base64 equivalent.
        /// </summary>
        /// <param name="text">The String to convert.</param>
        /// <returns>The Base64 equivalent of the input String, or the input String if an error occured along the way.</returns>
        public static string Base64Encode(string text)
        {
            if (text == null)
            {
                return null;
            }

            if (text.Length == 0)
            {
                return "";
            }

            string convertedText = "";

            if (text.Length > 0)
            {
                try
                {
                    // ASCII encoding turns every non-ASCII character into '?', so Base64Decode
                    // cannot restore such text.
                    convertedText = System.Convert.ToBase64String(Encoding.ASCII.GetBytes(text.ToCharArray()));
                }
                catch (Exception)
                {
                    // On failure the input comes back unchanged, so callers cannot tell encoded
                    // from unencoded output.
                    convertedText = text;
                }
            }

            return convertedText;
        }

        /// <summary>
        /// Converts a Base64 based String into its original form.
        /// </summary>
        /// <param name="text">The Base64 String to convert.</param>
        /// <returns>The original version of the input String, or the input String if an error occured along the way.</returns>
        public static string Base64Decode(string text)
        {
            if (text == null)
            {
                return null;
            }

            if (text.Length == 0)
            {
                return "";
            }

            byte[] textBytes;
            string convertedText = "";

            if (text.Length > 0)
            {
                try
                {
                    textBytes = System.Convert.FromBase64String(text);
                    // Bytes are read as ASCII to match Base64Encode; on failure the input is
                    // returned as it was.
                    convertedText = Encoding.ASCII.GetString(textBytes);
                }
                catch (Exception)
                {
                    convertedText = text;
                }
            }

            return convertedText;
        }

        /// <summary>
        /// Encrypts a String using Rijndael.
        /// </summary>
        /// <param name="plainText">The plain String to encrypt.</param>
        /// <param name="key">The Rijndael encryption key.</param>
        /// <param name="iv">The Rijndael encryption initialization vector.</param>
        /// <returns>The encrypted String.</returns>
        public static string EncryptString(string plainText, byte[] key, byte[] iv)
        {
            if (plainText == null)
            {
                return null;
            }

            if (plainText.Length == 0)
            {
                return "";
            }

            using (RijndaelManaged Rijndael = new RijndaelManaged())
            {
                byte[] plainTextBytes;

                // The key and IV must be lengths Rijndael accepts, or CreateEncryptor throws; the
                // default mode is CBC with PKCS7 padding.
                using (ICryptoTransform encryptor = Rijndael.CreateEncryptor(key, iv))
                {
                    // UTF-16 bytes are encrypted, so DecryptString must read the result with the
                    // same encoding.
                    plainTextBytes = Encoding.Unicode.GetBytes(plainText);

                    return System.Convert.ToBase64String(encryptor.TransformFinalBlock(plainTextBytes, 0, plainTextBytes.Length));
                }
            }
        }

        /// <summary>
        /// Decrypts a Rijndael encrypted string.
        /// </summary>
        /// <param name="encryptedText">The Rijndael encrypted String to decrypt.</param>
        /// <param name="key">The Rijndael encryption key.</param>
        /// <param name="iv">The Rijndael encryption initialization vector.</param>
        /// <returns>The decrypted String.</returns>
        public static string DecryptString(string encryptedText, byte[] key, byte[] iv)
        {
            // There is no null or empty check here; a null or non-Base64 string throws from
            // FromBase64String.
            using (RijndaelManaged Rijndael = new RijndaelManaged())
            {
                byte[] encryptedTextBytes;

                using (ICryptoTransform decryptor = Rijndael.CreateDecryptor(key, iv))
                {
                    encryptedTextBytes = System.Convert.FromBase64String(encryptedText);

                    return Encoding.Unicode.GetString(decryptor.TransformFinalBlock(encryptedTextBytes, 0, encryptedTextBytes.Length));
                }
            }
        }
    }
}
