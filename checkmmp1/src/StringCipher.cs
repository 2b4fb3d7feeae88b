using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace cs4
{
    // Passphrase string encryption: AES-128 with a key derived from the passphrase (PBKDF2, random salt and IV
    // stored in front of the cipher text, all Base64).
    public class StringCipher
    {
        private const int KeySize = 16;
        private const int SaltSize = 16;
        private const int Iterations = 1000;

        public string EncryptString128Bit(string text, string passPhrase)
        {
            byte[] salt = new byte[SaltSize];
            using (RandomNumberGenerator rng = RandomNumberGenerator.Create())
                rng.GetBytes(salt);
            using (Aes aes = CreateAes(passPhrase, salt))
            {
                aes.GenerateIV();
                using (MemoryStream output = new MemoryStream())
                {
                    output.Write(salt, 0, salt.Length);
                    output.Write(aes.IV, 0, aes.IV.Length);
                    using (CryptoStream crypto = new CryptoStream(output, aes.CreateEncryptor(), CryptoStreamMode.Write))
                    {
                        byte[] plain = Encoding.UTF8.GetBytes(text);
                        crypto.Write(plain, 0, plain.Length);
                    }
                    return Convert.ToBase64String(output.ToArray());
                }
            }
        }

        public string DecryptString128Bit(string text, string passPhrase)
        {
            byte[] all = Convert.FromBase64String(text);
            byte[] salt = new byte[SaltSize];
            Array.Copy(all, salt, SaltSize);
            using (Aes aes = CreateAes(passPhrase, salt))
            {
                byte[] iv = new byte[aes.BlockSize / 8];
                Array.Copy(all, SaltSize, iv, 0, iv.Length);
                aes.IV = iv;
                int start = SaltSize + iv.Length;
                using (ICryptoTransform decryptor = aes.CreateDecryptor())
                {
                    byte[] plain = decryptor.TransformFinalBlock(all, start, all.Length - start);
                    return Encoding.UTF8.GetString(plain);
                }
            }
        }

        private static Aes CreateAes(string passPhrase, byte[] salt)
        {
            Aes aes = Aes.Create();
            aes.KeySize = KeySize * 8;
            using (Rfc2898DeriveBytes derive = new Rfc2898DeriveBytes(passPhrase, salt, Iterations))
                aes.Key = derive.GetBytes(KeySize);
            return aes;
        }
    }
}
