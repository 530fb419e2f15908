/*
 * Encrypts text and files for upload with a hybrid scheme, checks RSA signatures on server data,
 * hashes data, derives symmetric ciphers from passwords and protects stored settings for the
 * current Windows user. Upload encryption makes a fresh random symmetric key per call, wraps that
 * key and its IV with an RSA public key held in the resources, and returns three base64 lines.
 * Stored settings go through the Windows data protection API with entropy taken from this
 * assembly's GUID. So EncryptIniValue and DecryptIniValue must run under the same user and with
 * the same assembly GUID. The single instance is created lazily under a lock.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;
using System.Web;
using System.Reflection;

namespace com.galdalor.pelnevan.synergy.bootstrap
{
    public class Crypto
    {
        private static Crypto cryptInstance = null;
        /// <summary>
        /// Extra entropy for data protection, built from the Unicode bytes of this assembly's
        /// GuidAttribute. Values protected under one GUID cannot be unprotected under another.
        /// </summary>
        private byte[] arrEntropy;

        // For thread safety
        private static System.Object objLock = new System.Object();

        public static Crypto Instance
        {
            get
            {
                Crypto cInstance;
                lock (objLock)
                {
                    if (cryptInstance == null)
                    {
                        cryptInstance = new Crypto();
                    }
                    // The reference is copied inside the lock, so the caller gets exactly the
                    // instance the lock produced.
                    cInstance = cryptInstance;
                }
                return cInstance;
            }
        }

        private Crypto()
        {
            Assembly thisAssembly = this.GetType().Assembly;
            string strGUID = AssemblyUtil.Instance.getAssemblyGUID(thisAssembly);
            arrEntropy = System.Text.Encoding.Unicode.GetBytes(strGUID);
        }

        public string XmlPublicKeyMCL
        {
            get
            {
                // RSA public key in XML form, stored as a string resource; used by the upload
                // encryption methods.
                return Properties.Resources.MCL_PUBLIC_KEY_XML;
            }
        }

        public string XmlPublicKeyCCL
        {
            get
            {
                // Public key used only to verify signatures in ValidateHashFromCCL.
                return Properties.Resources.CCL_PUBLIC_KEY_XML;
            }
        }

        public string EncryptFileForMCL(string strFileName)
        {
            return encryptFile(strFileName, XmlPublicKeyMCL);
        }

        public string encryptFile(string strFileName, string strXmlKey)
        {
            string strEncrypt = null;
            if (strFileName != null)
            {
                try
                {
                    // The whole file is read as text (UTF-8 unless a byte order mark says
                    // otherwise) and then re-encoded as UTF-8 by encryptString. Any failure
                    // opening, reading or encrypting returns null, as does a null file name.
                    FileStream fsFile = new FileStream(
                        strFileName, FileMode.Open, FileAccess.Read, FileShare.Read);
                    StreamReader srFile = new StreamReader(fsFile);
                    string strFile = srFile.ReadToEnd();
                    srFile.Close();

                    strEncrypt = encryptString(strFile, strXmlKey);
                }
                catch (Exception) { }
            }
            return strEncrypt;
        }

        public string encryptStringForMCL(string strData)
        {
            return encryptString(strData, XmlPublicKeyMCL);
        }

        public string encryptString(string strData, string strXmlKey)
        {
            byte[] arrData = Encoding.UTF8.GetBytes(strData);
            return encryptBytes(arrData, strXmlKey);
        }

        public string encryptBytes(byte[] byteData, string strXmlKey)
        {
            string strEncrypt = string.Empty;

            // Create an instance of the asymmetric RSA
            // cryptographic service provider (CSP) used to encrypt the symmetric key.
            RSACryptoServiceProvider enChoice =
                (RSACryptoServiceProvider)RSACryptoServiceProvider.Create();

            // Load the public key.
            enChoice.FromXmlString(strXmlKey);

            // Create an instance of the symmetric algorithm used to perform the
            // bulk data encryption.
            SymmetricAlgorithm symAlgorithm =
                RijndaelManaged.Create();

            // Generate new Key and IV.
            symAlgorithm.GenerateIV();
            symAlgorithm.GenerateKey();

            // Encrypt the IV and Key.
            byte[] encIV = enChoice.Encrypt(symAlgorithm.IV, false);
            // fOAEP false selects PKCS#1 v1.5 padding, so the receiver must unwrap the IV and key
            // with the matching private key and the same padding, as decryptBytes does.
            byte[] encKey = enChoice.Encrypt(symAlgorithm.Key, false);

            // B64 encode and save the IV and Key.
            strEncrypt += Convert.ToBase64String(encIV) + "\r\n";
            strEncrypt += Convert.ToBase64String(encKey) + "\r\n";

            // Create a symmetric encryptor object.
            ICryptoTransform aesEncryptor = symAlgorithm.CreateEncryptor();

            // Create a memory stream and a crypto stream.
            MemoryStream msEncrypt = new MemoryStream();
            CryptoStream csEncrypt = new CryptoStream(
                msEncrypt, aesEncryptor, CryptoStreamMode.Write);

            // Write all data to the crypto stream and flush it.
            csEncrypt.Write(byteData, 0, byteData.Length);
            // FlushFinalBlock writes the padded last block; without it, the final partial block
            // would be missing from msEncrypt.
            csEncrypt.FlushFinalBlock();

            // Get the encrypted data from the memory stream.
            byte[] encData = msEncrypt.ToArray();
            msEncrypt.Close();
            csEncrypt.Close();

            // Convert encrypted data into a base64-encoded string.
            strEncrypt += Convert.ToBase64String(encData);

            // Return the encrypted IV, the encrypted symmetric key
            // and the encrypted data, one per line.
            return strEncrypt;
        }

        public bool ValidateHashFromCCL(string strData, byte[] byteSignedHash)
        {
            RSACryptoServiceProvider enChoice =
                (RSACryptoServiceProvider)RSACryptoServiceProvider.Create();
            SHA1CryptoServiceProvider hashChoice = new SHA1CryptoServiceProvider();
            // The data arrives URL-encoded and is decoded to raw bytes before hashing, so the
            // signature must cover the decoded bytes, not the encoded text.
            byte[] arrData = HttpUtility.UrlDecodeToBytes(strData);

            bool bVerified = false;
            // Key loading sits outside the try, so only hashing and verification failures are
            // turned into false.
            enChoice.FromXmlString(XmlPublicKeyCCL);

            try
            {
                // Hash the data.
                byte[] arrHash = hashChoice.ComputeHash(arrData);

                // Verify the signature with the hash.
                bVerified = enChoice.VerifyHash(arrHash, null, byteSignedHash);
            }
            catch (Exception)
            {
                bVerified = false;
            }

            return bVerified;
        }

        public byte[] decryptBytes(byte[] encByteData, string strXmlKey)
        {
            RSACryptoServiceProvider enChoice =
                (RSACryptoServiceProvider)RSACryptoServiceProvider.Create();
            // The XML must include the private key parameters for Decrypt to succeed.
            enChoice.FromXmlString(strXmlKey);

            byte[] arrDecData = null;
            try
            {
                // Uses PKCS#1 v1.5 padding, matching the key wrapping in encryptBytes. A wrong key
                // or damaged input returns null instead of throwing.
                arrDecData = enChoice.Decrypt(encByteData, false);
            }
            catch (Exception)
            {
                arrDecData = null;
            }
            return arrDecData;
        }

        public byte[] computeHash(string strData)
        {
            byte[] arrData = Encoding.UTF8.GetBytes(strData);
            return computeHash(arrData);
        }

        public byte[] computeHash(byte[] byteData)
        {
            byte[] arrHash = null;
            // Null bytes return null instead of throwing; otherwise the SHA-256 digest is always
            // 32 bytes.
            if (byteData != null)
            {
                SHA256Managed shaThis = (SHA256Managed)SHA256Managed.Create();
                arrHash = shaThis.ComputeHash(byteData);
            }
            return arrHash;
        }

        public string computeHashString(string strData)
        {
            byte[] arrHash = computeHash(strData);
            // The 32-byte digest encodes to 44 base64 characters ending in one '=', because 32 =
            // 3×10 + 2.
            return Convert.ToBase64String(arrHash);
        }

        #region Symmetric

        /// <summary>
        /// Create a symmetric cipher based on a single password. If the password
        /// is null, then a random key and IV are generated.  The resulting cipher
        /// can be used to both encrypt and decrypt.  Use the IV and Key properties
        /// of the returned cipher to access the values used.  NOTE: This method
        /// uses a half-assed SHA hash to generate the Key and IV.  A better
        /// method would be to use a strong hash algorithm based on your requirements.
        /// </summary>
        /// <param name="strPassword"></param>
        /// <returns></returns>
        public SymmetricAlgorithm createSymmetricCrypto(string strPassword)
        {
            // The same password always yields the same key and IV, so a cipher built later from
            // that password decrypts what an earlier one encrypted.
            SymmetricAlgorithm rjThis = RijndaelManaged.Create();
            if (strPassword == null)
            {
                rjThis.GenerateIV();
                rjThis.GenerateKey();
            }
            else
            {
                char[] arrPass = strPassword.ToCharArray();
                int nUpper = arrPass.GetUpperBound(0);
                byte[] arrChars = new byte[nUpper + 1];
                for (int i = 0; i <= nUpper; i++)
                {
                    // Each UTF-16 character is cast to a byte, keeping only its low 8 bits, so 'A'
                    // (0x0041) becomes 0x41.
                    arrChars[i] = (byte)arrPass[i];
                }

                SHA512Managed hashThis = (SHA512Managed)SHA512Managed.Create();
                byte[] arrHash = hashThis.ComputeHash(arrChars);

                // Save the key/iv parts from the hash.			
                byte[] arrKey = new byte[32];
                byte[] arrIV = new byte[16];
                // The 64-byte SHA-512 digest is split: bytes 0–31 become a 256-bit key and bytes
                // 32–47 a 128-bit IV; bytes 48–63 are not used.
                for (int i = 0; i <= 31; i++) { arrKey[i] = arrHash[i]; }
                for (int i = 0; i <= 15; i++) { arrIV[i] = arrHash[i + 32]; }

                // Assigning Key and IV replaces the random values that RijndaelManaged.Create
                // produced.
                rjThis.Key = arrKey;
                rjThis.IV = arrIV;
            }
            return rjThis;
        }
        #endregion

        #region Protected data storage
        /// <summary>
        /// User Level Encryption/Decryption
        /// 
        /// This Crypto Class can encrypt any given string to a byte[] using the current_user (where application is 
        /// running), Decryption cannot be done by any other user except current_user, the class stores encrypted 
        /// data into BASE64 String, and convert BASE64 string to byte[]. The big ADVANTAGE of using this method is NO 
        /// PASSWORD REQUIRED to store to the file system.
        /// 
        /// The encrypted data stored in the disk can ONLY be read/Decrypted by that exact user and created data does 
        /// not leave his machine either. Please make sure that the data to be encrypted is NOT for other users.
        /// </summary>	
        /// <param name="strValue">Value to encrypt</param>
        /// <returns>Base64 string</returns>
        public string EncryptIniValue(string strValue)
        {
            string strEncrypted = null;
            if (strValue != null)
            {
                // convert the string to a byte array
                byte[] data = null;
                try
                {
                    data = System.Text.Encoding.Unicode.GetBytes(strValue);
                }
                catch (Exception) 
                {
                    data = null;
                }

                // An empty string encodes to zero bytes and is treated like null, so it returns
                // null rather than an encrypted empty value.
                if (data != null && data.Length > 0)
                {
                    // encrypt the data with optional entropy arrEntropy
                    byte[] encrypted = null;
                    try 
                    {
                        // CurrentUser scope ties the blob to this Windows user, and the same
                        // arrEntropy must be passed to Unprotect.
                        encrypted = ProtectedData.Protect(data, arrEntropy,
                            DataProtectionScope.CurrentUser);
                    }
                    catch (Exception)
                    {
                        encrypted = null;
                    }

                    if (encrypted != null && encrypted.Length > 0)
                    {
                        // convert the encrypted byte[] to a base64-encoded string
                        strEncrypted = System.Convert.ToBase64String(encrypted);
                    }
                }
            }

            return strEncrypted;
        }

        /// <summary>
        /// Decrypt a string that was encrypted using EncryptIniValue() and
        /// return the resulting value.  If strEncryptedValue is null or an error
        /// occurs, then null is returned.
        /// </summary>
        /// <param name="strEncryptedValue"></param>
        /// <returns></returns>
        public string DecryptIniValue(string strEncryptedValue)
        {
            string strValue = null;
            // Null or empty input returns null without any decryption attempt.
            if (strEncryptedValue != null && strEncryptedValue.Length > 0)
            {
                // covert the base 64 string to a byte array
                byte[] encrypted = null;
                try
                {
                    encrypted = System.Convert.FromBase64String(strEncryptedValue);
                }
                catch (Exception)
                {
                    encrypted = null;
                }

                if (encrypted != null && encrypted.Length > 0)
                {
                    // decrypt and return the data
                    byte[] data = null;
                    try 
                    {
                        // Unprotect fails for another user or a different arrEntropy; that failure
                        // becomes null, just like invalid base64 above.
                        data = ProtectedData.Unprotect(encrypted, arrEntropy,
                            DataProtectionScope.CurrentUser);
                    }
                    catch (Exception)
                    {
                        data = null;
                    }

                    // A blob that decrypts to zero bytes also returns null, mirroring how
                    // EncryptIniValue never stores empty values.
                    if (data != null && data.Length > 0)
                    {
                        try 
                        {
                            strValue = System.Text.Encoding.Unicode.GetString(data);
                        }
                        catch (Exception)
                        {
                            strValue = null;
                        }
                    }
                }
            }

            return strValue;
        }
        #endregion
    }
}
