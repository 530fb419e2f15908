/*
 * The encryption of the eSOW data files: project files (.csw), autosave copies, the user's ad hoc
 * libraries and company list, the upload queue and the reference XML under the base path. Text is
 * encrypted with AES (CBC, PKCS7) under a key derived from the file format's passphrase; a file
 * holds the Base64 of a fresh 16-byte IV followed by the cipher text. Empty text stays empty, so a
 * newly created empty library file reads as no data.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace GaldaLor.eSOW.Library
{
    public static class EncryptDecrypt
    {
        private const string PASSPHRASE = "Services Engagement Studio data file";
        private static readonly byte[] SALT = Encoding.UTF8.GetBytes("eSOW.csw");

        private static Aes CreateAes()
        {
            Aes aes = Aes.Create();
            using (Rfc2898DeriveBytes key = new Rfc2898DeriveBytes(PASSPHRASE, SALT, 1000))
            {
                aes.Key = key.GetBytes(32);
            }
            return aes;
        }

        public static string Encrypt(string plainText)
        {
            if (string.IsNullOrEmpty(plainText))
            {
                return string.Empty;
            }
            using (Aes aes = CreateAes())
            using (MemoryStream output = new MemoryStream())
            {
                output.Write(aes.IV, 0, aes.IV.Length);
                using (CryptoStream crypto = new CryptoStream(output, aes.CreateEncryptor(), CryptoStreamMode.Write))
                {
                    byte[] data = Encoding.UTF8.GetBytes(plainText);
                    crypto.Write(data, 0, data.Length);
                }
                return Convert.ToBase64String(output.ToArray());
            }
        }

        public static string Decrypt(string cipherText)
        {
            if (string.IsNullOrEmpty(cipherText) || cipherText.Trim().Length == 0)
            {
                return string.Empty;
            }
            byte[] data = Convert.FromBase64String(cipherText.Trim());
            using (Aes aes = CreateAes())
            {
                byte[] iv = new byte[16];
                Array.Copy(data, iv, iv.Length);
                aes.IV = iv;
                using (ICryptoTransform decryptor = aes.CreateDecryptor())
                {
                    byte[] plain = decryptor.TransformFinalBlock(data, iv.Length, data.Length - iv.Length);
                    return Encoding.UTF8.GetString(plain);
                }
            }
        }

        /// <summary>
        /// The decrypted text of an encrypted file; a plain XML file as it is.
        /// </summary>
        public static string DecryptFile(string filePath)
        {
            string text = File.ReadAllText(filePath);
            // The ad hoc libraries are written as plain XML (WriteXml) and read through here as they are.
            return text.TrimStart().StartsWith("<") ? text : Decrypt(text);
        }

        /// <summary>
        /// Writes the encrypted text of the plain file sourcePath to destinationPath.
        /// </summary>
        public static void EncryptFile(string sourcePath, string destinationPath)
        {
            File.WriteAllText(destinationPath, Encrypt(File.ReadAllText(sourcePath)));
        }

        /// <summary>
        /// Writes the decrypted text of the encrypted file sourcePath to destinationPath.
        /// </summary>
        public static void DecryptFile(string sourcePath, string destinationPath)
        {
            File.WriteAllText(destinationPath, DecryptFile(sourcePath));
        }

        /// <summary>
        /// The decrypted content of an encrypted file as a MemoryStream (UTF-8) at its start.
        /// </summary>
        public static Stream GetData(string filePath)
        {
            return new MemoryStream(Encoding.UTF8.GetBytes(DecryptFile(filePath)));
        }
    }
}
