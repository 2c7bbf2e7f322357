using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace LanraNix.Utilities
{
    /// <summary>
    /// Encrypts stored TINs (BusinessEntity.TaxId) and checks installer MD5 hashes.
    /// </summary>
    public static class DataEncryption
    {
        // Changing the passphrase or salt makes every stored TIN unreadable.
        private const string Passphrase = "TaxId.Storage.Passphrase.v1";
        private static readonly byte[] Salt = Encoding.UTF8.GetBytes("TaxId.Storage.Salt.v1");
        private static readonly Lazy<byte[]> Key = new Lazy<byte[]>(() =>
        {
            using (var kdf = new Rfc2898DeriveBytes(Passphrase, Salt, 10000, HashAlgorithmName.SHA256))
            {
                return kdf.GetBytes(32);
            }
        });

        /// <summary>
        /// AES-256-CBC with a random IV; returns Base64(IV + ciphertext). Null or empty is returned as is.
        /// </summary>
        public static string Encrypt(string plain)
        {
            if (string.IsNullOrEmpty(plain))
            {
                return plain;
            }
            using (var aes = Aes.Create())
            {
                aes.Key = Key.Value;
                aes.GenerateIV();
                using (var encryptor = aes.CreateEncryptor())
                {
                    var data = Encoding.UTF8.GetBytes(plain);
                    var cipher = encryptor.TransformFinalBlock(data, 0, data.Length);
                    var result = new byte[aes.IV.Length + cipher.Length];
                    Buffer.BlockCopy(aes.IV, 0, result, 0, aes.IV.Length);
                    Buffer.BlockCopy(cipher, 0, result, aes.IV.Length, cipher.Length);
                    return Convert.ToBase64String(result);
                }
            }
        }

        /// <summary>
        /// Reverses Encrypt. Returns the input unchanged when it is null, empty, or not a value
        /// Encrypt produced, so legacy plain TINs still show.
        /// </summary>
        public static string Decrypt(string stored)
        {
            if (string.IsNullOrEmpty(stored))
            {
                return stored;
            }
            try
            {
                var bytes = Convert.FromBase64String(stored.Trim());
                // IV plus at least one block, whole blocks only.
                if (bytes.Length < 32 || bytes.Length % 16 != 0)
                {
                    return stored;
                }
                using (var aes = Aes.Create())
                {
                    aes.Key = Key.Value;
                    var iv = new byte[16];
                    Buffer.BlockCopy(bytes, 0, iv, 0, 16);
                    aes.IV = iv;
                    using (var decryptor = aes.CreateDecryptor())
                    {
                        var plain = decryptor.TransformFinalBlock(bytes, 16, bytes.Length - 16);
                        var text = new UTF8Encoding(false, true).GetString(plain);
                        // Garbage that happens to pass the padding check is treated as not ours.
                        foreach (var c in text)
                        {
                            if (char.IsControl(c))
                            {
                                return stored;
                            }
                        }
                        return text;
                    }
                }
            }
            catch (FormatException)
            {
                return stored;
            }
            catch (CryptographicException)
            {
                return stored;
            }
            catch (ArgumentException)
            {
                return stored;
            }
        }

        /// <summary>
        /// True when the file's MD5 hex equals md5 (case-insensitive); false when the file is missing.
        /// </summary>
        public static bool CheckMd5(string filePath, string md5)
        {
            if (string.IsNullOrEmpty(filePath) || string.IsNullOrEmpty(md5) || !File.Exists(filePath))
            {
                return false;
            }
            using (var hasher = MD5.Create())
            using (var stream = File.OpenRead(filePath))
            {
                var hash = BitConverter.ToString(hasher.ComputeHash(stream)).Replace("-", string.Empty);
                return string.Equals(hash, md5.Trim(), StringComparison.OrdinalIgnoreCase);
            }
        }
    }
}
