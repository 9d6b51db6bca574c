/*
 * Groups static helpers: input and system checks in Class2, AES encryption of strings and files in
 * ClassCrypto, and extension methods in DecimalToWordExtension that spell amounts in English
 * words. Most public methods first call DLLSecurity.IrDrošs. When it returns false, they return an
 * empty or false result, or simply return, without doing their work. SubStringLength,
 * RoundTo2Decimal and the word conversions skip that check. The crypto methods take the key and IV
 * as Base64 strings, decode them, and hand the bytes to AesManaged. The word conversions split an
 * amount into whole and cent parts and spell the whole part three digits at a time through
 * GetWords and GetWord.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Security.Cryptography;
using System.Text.RegularExpressions;
using Microsoft.Win32;

namespace Zalktis_C
{
    public static class Class2
    {
        /// <summary>
        /// Returns string.Empty when the key is missing or an exception is caught; the exception is
        /// passed to ErrRegister.ErrorReg. Returns null when the key exists but ReleaseId is absent
        /// or is not a string, because the as-cast then yields null.
        /// </summary>
        public static string GetMachineReleaseID()
        {
            if (!DLLSecurity.IrDrošs()) return string.Empty;
            string releaseId = string.Empty;

            try
            {
                using (RegistryKey key = Registry.LocalMachine)
                {
                    using (RegistryKey subKey = key.OpenSubKey(@"SOFTWARE\Microsoft\Windows NT\CurrentVersion"))
                    {
                        if (subKey != null)
                        {
                            releaseId = subKey.GetValue("ReleaseId") as string;
                        }
                    }
                }
            }
            catch (Exception ex) { ErrRegister.ErrorReg(ex); }

            return releaseId;
        }

        /// <summary>
        /// Accepts 5 to 20 characters inclusive with no space character; other whitespace such as a
        /// tab passes. For example "abcd" and "ab cdef" fail, while "abcde" passes. A null argument
        /// throws NullReferenceException at the Length check.
        /// </summary>
        public static bool CheckPassword(string pass)
        {
            if (!DLLSecurity.IrDrošs()) return false;

            if ((pass.Length < 5) || (pass.Length > 20)) return false;
            if (pass.Contains(" ")) return false;

            return true;
        }

        /// <summary>
        /// Every character must be a Unicode letter or digit, so "ā" passes but "-" fails. An empty
        /// string returns true because the loop never runs.
        /// </summary>
        public static bool IsAllLettersOrDigits(string s)
        {
            if (!DLLSecurity.IrDrošs()) return false;

            foreach (char c in s)
            {
                if (!char.IsLetterOrDigit(c)) return false;    // letters or digits
            }
            
            return true;
        }

        /// <summary>
        /// Truncates to at most maxLength characters: ("abcdef", 3) gives "abc", while ("ab", 3)
        /// returns "ab" unchanged. A negative maxLength makes Substring throw
        /// ArgumentOutOfRangeException.
        /// </summary>
        public static string SubStringLength(string text, int maxLength)
        {
            if (text.Length > maxLength)
            {
                return text.Substring(0, maxLength);
            }
            else
            {
                return text;
            }
        }

        public static bool IsInt32Numeric(string textstring)
        {
            if (!DLLSecurity.IrDrošs()) return new bool();

            bool isValid = false;

            try
            {
                int result;
                // TryParse returns false instead of throwing for null, bad format or overflow, so
                // "2147483648" yields false.
                isValid = Int32.TryParse(textstring, out result);
            }
            catch (Exception ex) { ErrRegister.ErrorReg(ex); }

            return isValid;
        }

        /// <summary>
        /// Decimal Math.Round uses banker's rounding: 2.345 becomes 2.34 and 2.355 becomes 2.36.
        /// </summary>
        public static decimal RoundTo2Decimal(decimal d)
        {
            return Math.Round(d, 2);
        }

        public static bool ContainsOnlyWindows1257Characters(string input)
        {
            if (!DLLSecurity.IrDrošs()) return false;

            string windows1257Characters = "ĄąČčĘęĖėĮįŠšŲųŪūŽžĀāČčĒēĢģĪīĶķĻļŅņŖŗŠšŪūŽžĄąČčĘęĖėĮįŠšŲųŪūŽž€„“”–—’0123456789abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ!\"#$%&'()*+,-./:;<=>?@[\\]^_`{|}~ ";
            
            // Wraps the escaped list in a negated character class and returns true when no match
            // is found. An empty input therefore returns true. The pattern is rebuilt on every
            // call.
            Regex regex = new Regex("[^" + Regex.Escape(windows1257Characters) + "]");

            return !regex.IsMatch(input);
        }

    }

    /// <summary>
    /// AesManaged defaults to CBC mode with PKCS7 padding, so decryption needs the same key and IV
    /// that were used to encrypt.
    /// </summary>
    public static class ClassCrypto
    {
        static byte[] EncryptStringToBytes_Aes(string plainText, byte[] Key, byte[] IV)
        {
            if (!DLLSecurity.IrDrošs()) return new byte[0];

            // Check arguments.
            if (plainText == null || plainText.Length <= 0)
            {
                throw new ArgumentNullException("plainText");
            }
            if (Key == null || Key.Length == 0)
            {
                throw new ArgumentNullException("Key");
            }
            if (IV == null || IV.Length == 0)
            {
                throw new ArgumentNullException("IV");
            }
            byte[] encrypted;

            using (AesManaged aesAlg = new AesManaged())
            {
                // These setters throw CryptographicException for lengths AES does not accept: the
                // key must be 16, 24 or 32 bytes and the IV 16 bytes.
                aesAlg.Key = Key;
                aesAlg.IV = IV;

                ICryptoTransform encryptor = aesAlg.CreateEncryptor(aesAlg.Key, aesAlg.IV);

                using (MemoryStream msEncrypt = new MemoryStream())
                {
                    using (CryptoStream csEncrypt = new CryptoStream(msEncrypt, encryptor, CryptoStreamMode.Write))
                    {
                        using (StreamWriter swEncrypt = new StreamWriter(csEncrypt))
                        {
                            swEncrypt.Write(plainText);
                        }
                        // Read only after the StreamWriter's using block ends. Disposing the
                        // writer closes the CryptoStream, which writes the final padded block into
                        // msEncrypt; reading earlier would leave that block out.
                        encrypted = msEncrypt.ToArray();
                    }
                }
            }

            return encrypted;
        }

        /// <summary>
        /// Reverses EncryptStringToBytes_Aes. A wrong key, a wrong IV or damaged bytes can raise
        /// CryptographicException when the padding is checked at the end of the stream.
        /// </summary>
        static string DecryptStringFromBytes_Aes(byte[] cipherText, byte[] Key, byte[] IV)
        {
            if (!DLLSecurity.IrDrošs()) return string.Empty;

            // Check arguments.
            if (cipherText == null || cipherText.Length == 0)
            {
                throw new ArgumentNullException("cipherText");
            }
            if (Key == null || Key.Length == 0)
            {
                throw new ArgumentNullException("Key");
            }
            if (IV == null || IV.Length == 0)
            {
                throw new ArgumentNullException("IV");
            }

            // Declare the string used to hold
            // the decrypted text.
            string plaintext = null;

            // Create an AesManaged object
            // with the specified key and IV.
            using (AesManaged aesAlg = new AesManaged())
            {
                aesAlg.Key = Key;
                aesAlg.IV = IV;

                // Create a decryptor to perform the stream transform.
                ICryptoTransform decryptor = aesAlg.CreateDecryptor(aesAlg.Key, aesAlg.IV);

                // Create the streams used for decryption.
                using (MemoryStream msDecrypt = new MemoryStream(cipherText))
                {
                    using (CryptoStream csDecrypt = new CryptoStream(msDecrypt, decryptor, CryptoStreamMode.Read))
                    {
                        using (StreamReader srDecrypt = new StreamReader(csDecrypt))
                        {
                            // Read the decrypted bytes from the decrypting stream
                            // and place them in a string.
                            plaintext = srDecrypt.ReadToEnd();
                        }
                    }
                }

            }
            return plaintext;
        }

        /// <summary>
        /// A 32-byte key encodes to 44 Base64 characters and selects AES-256. The cipher bytes are
        /// returned as Base64. Invalid Base64 throws FormatException before anything is encrypted.
        /// </summary>
        public static string Encrypt(string plainText, string key, string iv)
        {
            if (!DLLSecurity.IrDrošs()) return string.Empty;

            byte[] keybytes = Convert.FromBase64String(key);
            byte[] ivbytes = Convert.FromBase64String(iv);

            return Convert.ToBase64String(EncryptStringToBytes_Aes(plainText, keybytes, ivbytes));
        }

        public static string Decrypt(string cipherText, string key, string iv)
        {
            if (!DLLSecurity.IrDrošs()) return string.Empty;

            byte[] keybytes = Convert.FromBase64String(key);
            byte[] ivbytes = Convert.FromBase64String(iv);

            return DecryptStringFromBytes_Aes(Convert.FromBase64String(cipherText), keybytes, ivbytes);
        }
        
        /// <summary>
        /// FileMode.Create overwrites outputFile if it exists. The key and IV are decoded before
        /// the path checks, so bad Base64 fails first.
        /// </summary>
        public static void EncryptFile(string inputFile, string outputFile, string key, string iv)
        {
            if (!DLLSecurity.IrDrošs()) return;

            byte[] keybytes = Convert.FromBase64String(key);
            byte[] ivbytes = Convert.FromBase64String(iv);


            // Check arguments.
            if (inputFile == null || inputFile.Length <= 0)
            {
                throw new ArgumentNullException("inputFile");
            }

            if (outputFile == null || outputFile.Length <= 0)
            {
                throw new ArgumentNullException("outputFile");
            }

            if (keybytes == null || keybytes.Length == 0)
            {
                throw new ArgumentNullException("Key");
            }
            if (ivbytes == null || ivbytes.Length == 0)
            {
                throw new ArgumentNullException("IV");
            }


            using (AesManaged aesAlg = new AesManaged())
            {
                aesAlg.Key = keybytes;
                aesAlg.IV = ivbytes;

                ICryptoTransform encryptor = aesAlg.CreateEncryptor(aesAlg.Key, aesAlg.IV);
                // The usings dispose innermost first, so the CryptoStream flushes its final padded
                // block into outputStream before that file closes.
                using (FileStream inputStream = new FileStream(inputFile, FileMode.Open))
                using (FileStream outputStream = new FileStream(outputFile, FileMode.Create))
                using (CryptoStream cs = new CryptoStream(outputStream, encryptor, CryptoStreamMode.Write))
                {
                    inputStream.CopyTo(cs);
                }
            }
        }

        /// <summary>
        /// The decryptor sits on the write side, so data copied from inputFile is decrypted as it
        /// is written. Padding is removed when the CryptoStream is disposed, and that is where a
        /// wrong key raises CryptographicException.
        /// </summary>
        public static void DecryptFile(string inputFile, string outputFile, string key, string iv)
        {
            if (!DLLSecurity.IrDrošs()) return;

            byte[] keybytes = Convert.FromBase64String(key);
            byte[] ivbytes = Convert.FromBase64String(iv);


            // Check arguments.
            if (inputFile == null || inputFile.Length <= 0)
            {
                throw new ArgumentNullException("inputFile");
            }

            if (outputFile == null || outputFile.Length <= 0)
            {
                throw new ArgumentNullException("outputFile");
            }

            if (keybytes == null || keybytes.Length == 0)
            {
                throw new ArgumentNullException("Key");
            }
            if (ivbytes == null || ivbytes.Length == 0)
            {
                throw new ArgumentNullException("IV");
            }


            using (AesManaged aesAlg = new AesManaged())
            {
                aesAlg.Key = keybytes;
                aesAlg.IV = ivbytes;

                ICryptoTransform decryptor = aesAlg.CreateDecryptor(aesAlg.Key, aesAlg.IV);

                // Create the streams used for decryption.
                using (FileStream inputStream = new FileStream(inputFile, FileMode.Open))
                using (FileStream outputStream = new FileStream(outputFile, FileMode.Create))
                using (CryptoStream cryptoStream = new CryptoStream(outputStream, decryptor, CryptoStreamMode.Write))
                {
                    inputStream.CopyTo(cryptoStream);
                }
            }
        }
    }


    public static class DecimalToWordExtension
    {
        /// <summary>
        /// This method has the core logic 
        /// </summary>
        public static string ToWordsEur(this decimal value)
        {
            // Commas become points so that cultures with a decimal comma split too. Only the whole
            // part is spelled and the cents stay digits, so 1234.5 gives "One Thousand Two Hundred
            // Thirty Four Euro  and 50 cents".
            string cents = "";
            string intvalue = (Math.Round(value, 2)).ToString();
            intvalue = intvalue.Replace(",", ".");
            if (intvalue.Contains("."))
            {
                // PadRight turns one fraction digit into cents, so the "5" from 1234.5 becomes
                // "50".
                cents = intvalue.Substring(intvalue.IndexOf(".") + 1).PadRight(2, '0');
                intvalue = intvalue.Remove(intvalue.IndexOf("."));
            }
            string result = GetWords(intvalue) + " Euro ";
            if (cents.Length > 0)
            {
                result = result + " and " + cents + " cents";
            }
            return result;
        }

        /// <summary>
        /// This method has the core logic for Dollars and Cents
        /// </summary>
        public static string ToWordsWithDollars(this decimal value)
        {
            string cents = "";
            // Splits only on ".", so under a decimal-comma culture the fraction is not separated.
            // The cents are spelled too, so 1234.5 gives "One Thousand Two Hundred Thirty Four
            // Dollars and Fifty  Cents".
            string intvalue = Math.Round(value, 2).ToString();
            if (intvalue.Contains("."))
            {
                cents = intvalue.Substring(intvalue.IndexOf(".") + 1).PadRight(2, '0');
                intvalue = intvalue.Remove(intvalue.IndexOf("."));
            }
            string result = GetWords(intvalue) + " Dollars";
            if (cents.Length > 0)
            {
                result = result + " and " + GetWords(cents) + " Cents";
            }
            return result;
        }

        /// <summary>
        /// Takes three-digit groups from the right and spells each one with GetWord, then adds the
        /// postfix for the group's index. For "1234" the groups are "234" and then "1". The
        /// four-entry postfix table covers up to 12 digits.
        /// </summary>
        private static string GetWords(string input)
        {
            string[] postfix = { "", " Thousand ", " Million ", " Billion " };
            int j = 0;
            string RetVal = "";
            while (input.Length > 0)
            {
                string digits = input.Length < 3 ? input : input.Substring(input.Length - 3);
                input = input.Length < 3 ? "" : input.Remove(input.Length - 3);
                RetVal = GetWord(int.Parse(digits)) + postfix[j] + RetVal;
                j++;

            }
            return RetVal;
        }

        /// <summary>
        /// Spells 0 to 999: first hundreds, then tens from 20 upward, then 1 to 19 from
        /// digits[no-1]. For 234 this gives "Two Hundred ", then "Thirty ", then "Four". Zero
        /// yields an empty string.
        /// </summary>
        private static string GetWord(int no)
        {
            string[] digits = { "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten", "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Ninteen" };
            string[] countDigits = { "Ten", "Twenty", "Thirty", "Fourty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninty" };
            string RetVal = "";
            if (no > 99 && no < 1000)
            {
                int i = no / 100;
                RetVal = RetVal + digits[i - 1] + " Hundred ";
                no %= 100; /*SUBTRACT AMT IN 100's*/
            }

            if (no > 19 && no < 100)
            {
                int i = no / 10;
                RetVal = RetVal + countDigits[i - 1] + " ";
                no %= 10; /*SUBTRACT AMT IN 1O's*/
            }

            if (no > 0 && no < 20)
            {
                RetVal = RetVal + digits[no - 1];
            }
            return RetVal;
        }
    }
}
