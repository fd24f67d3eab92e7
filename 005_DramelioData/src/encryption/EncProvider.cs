/*
 * Wraps Rijndael encryption of text. The key and IV are derived from a password with
 * PasswordDeriveBytes, the text is encoded as UTF-16, and the ciphertext is returned as Base64.
 * Instances hold one key and call the static ECPTString and DCPTString helpers, which must use
 * identical derivation steps. SetHash stores a password encrypted with itself as a per-company
 * preference, and CheckHash later verifies a candidate against that stored value.
 */
using System;
using System.Text;
using System.Security.Cryptography;
using System.IO;
using Dramelio.Data.Common;

namespace Dramelio.Data.encryption
{
    public class EncProvider
    {
        readonly string _privateKey = "";
        string _salt = "";

        public EncProvider(string privateKey, string salt)
        {
            _privateKey = privateKey;
            _salt = salt;
        }

        /// <summary>
        /// Decrypts the stored preference with the candidate key and succeeds only if the result
        /// equals the candidate. Any exception, such as a missing preference, invalid Base64 or a
        /// padding error from a wrong key, yields false.
        /// </summary>
        public static bool CheckHash(string privatekey,int companyID, string connstring) 
        {
            try
            {
                return (DCPTString(PrefItem.getValue("sccs:hsh", companyID).Value.ToString(), privatekey) == privatekey);
            }
            catch
            {
                return false;
            }
        }
        public string Decrypt(string encryptedtext) 
        {
            return DCPTString(encryptedtext, _privateKey);
        }
        public string Encrypt(string cleartext) 
        {
            return ECPTString(cleartext,_privateKey);
        }
       
        /// <summary>
        /// Writes under the same preference key that CheckHash reads, so the two must stay in
        /// agreement.
        /// </summary>
        public static void SetHash(string privatekey, string connstring, int companyid)
        {
            PrefItem.saveValue("sccs:hsh", ECPTString(privatekey, privatekey), companyid);
        }
        /// <summary>
        /// Null or empty input or password returns an empty string instead of throwing.
        /// </summary>
        public static string DCPTString(string InputText, string Password)
        {
            if (InputText == null || InputText.Length == 0 || Password == null ||
                   Password.Length == 0) return "";
            RijndaelManaged RijndaelCipher = new RijndaelManaged();
            byte[] EncryptedData = Convert.FromBase64String(InputText);
            // The salt is the ASCII digits of the password length. For example, a password of 12
            // characters gives the salt bytes for "12".
            byte[] Salt = Encoding.ASCII.GetBytes(Password.Length.ToString());
            PasswordDeriveBytes SecretKey = new PasswordDeriveBytes(Password, Salt);
            // The key (32 bytes) and then the IV (16 bytes) are taken in sequence from one
            // derivation stream, so this order must match ECPTString.
            ICryptoTransform Decryptor = RijndaelCipher.CreateDecryptor
                        (SecretKey.GetBytes(32), SecretKey.GetBytes(16));
            MemoryStream memoryStream = new MemoryStream(
                            EncryptedData);
            CryptoStream cryptoStream = new CryptoStream(memoryStream,
                            Decryptor, CryptoStreamMode.Read);
            // Decodes as UTF-16 to match Encoding.Unicode in ECPTString.
            StreamReader srDecrypted = new StreamReader(cryptoStream,Encoding.Unicode);
            string DecryptedData = srDecrypted.ReadToEnd();
            cryptoStream.Close();
            memoryStream.Close();
            srDecrypted.Close();
            return DecryptedData;
        }
        public static string ECPTString(string InputText, string Password)
        {
            if (InputText == null || InputText.Length == 0 || Password == null ||
                Password.Length == 0) return "";

            RijndaelManaged RijndaelCipher = new RijndaelManaged();

            byte[] PlainText = Encoding.Unicode.GetBytes(InputText);
            byte[] Salt = Encoding.ASCII.GetBytes(Password.Length.ToString());

            PasswordDeriveBytes SecretKey = new PasswordDeriveBytes(Password, Salt);

            ICryptoTransform Encryptor = RijndaelCipher.CreateEncryptor(SecretKey.GetBytes(32), SecretKey.GetBytes(16));

            MemoryStream memoryStream = new MemoryStream();
            CryptoStream cryptoStream = new CryptoStream(memoryStream, Encryptor, CryptoStreamMode.Write);
            cryptoStream.Write(PlainText, 0, PlainText.Length);
            // FlushFinalBlock writes the final padded block; without it, ToArray would miss the
            // last bytes.
            cryptoStream.FlushFinalBlock();
            byte[] CipherBytes = memoryStream.ToArray();
            cryptoStream.Close();
            memoryStream.Close();

            return Convert.ToBase64String(CipherBytes);
        }
    }
}
