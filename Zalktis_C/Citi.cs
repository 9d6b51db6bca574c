/*
 * Groups static helpers in nested classes. These cover files, zip archives, registry settings,
 * date differences, IBAN checks and text filtering, plus folder creation with access rules,
 * licence code decoding and checking, and English date formatting. Many helpers first call
 * DLLSecurity.IrDrošs and return an empty or false result when it fails. The licence path works in
 * three steps: it reads three values under a per-version key through GetSetting, splits the stored
 * code into a date part and a password part, then recomputes the password with psw and checks the
 * date window with DateDiff. Many errors are caught and passed to ErrRegister or Logs, and a
 * neutral value is returned.
 */
using System;
using System.IO;
using System.Text;
using Microsoft.Win32;
using System.Windows.Forms;
using ICSharpCode.SharpZipLib.Zip;
using ICSharpCode.SharpZipLib.Core;
using System.Security.Cryptography;
using System.Security.AccessControl;
using System.Security.Principal;


namespace Zalktis_C
{
    /// <summary>
    /// Holds only nested helper classes and an enum; it has no members of its own.
    /// </summary>
    public class Citi
    {
        /// <summary>
        /// General static helpers; GetSetting and DateDiff here are what Licencēšana builds on.
        /// </summary>
        public class Dažādi
        {

            /// <summary>
            /// Any exception, such as one for an invalid path, is logged and gives false, so false
            /// alone doesn't prove the file is writable.
            /// </summary>
            public static bool IsFileReadOnly(string FileName)
            {
                try
                {
                    // Creates the FileInfo Object
                    FileInfo fileAttributes = new FileInfo(FileName);

                    // Evaluates If the File Is ReadOnly or Not
                    return fileAttributes.IsReadOnly;
                }
                catch (Exception ex)
                {
                    ErrRegister.ErrorReg(ex);
                    return false;
                }
            }

            /// <summary>
            /// Returns the machine's Cryptography MachineGuid value, or an empty string when the
            /// IrDrošs check fails or reading the registry throws.
            /// </summary>
            public static string GetMachineGuid()
            {
                if (!DLLSecurity.IrDrošs())
                {
                    return "";
                }
                
                try
                {
                    // On a 64-bit OS the key is opened through the explicit 64-bit registry view,
                    // so a 32-bit process reads the same value as a 64-bit one instead of the
                    // redirected copy.
                    if (false == Environment.Is64BitOperatingSystem)
                    {
                        // With ?. a missing key gives a null value, and Convert.ToString turns
                        // that into an empty string rather than throwing.
                        return Convert.ToString(Registry.LocalMachine.OpenSubKey(@"SOFTWARE\Microsoft\Cryptography")?.GetValue("MachineGuid"));
                    }
                    else
                    {
                        return Convert.ToString(RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64).OpenSubKey(@"SOFTWARE\Microsoft\Cryptography")?.GetValue("MachineGuid"));
                    }
                }
                catch (Exception objException)
                {
                    Cursor.Current = Cursors.Default;   //Atstājam peli normālajā stāvoklī
                    ErrRegister.ErrorReg(objException);
                    return "";

                }
            }

            public static string IegutLietotajVardu()
            {
                return Environment.UserName;
            }

            public static string IegutDatorVardu()
            {
                return Environment.MachineName;
            }

            /// <summary>
            /// Packs two existing files into a new archive at ZipFails; returns true on success, or
            /// false after logging any exception.
            /// </summary>
            public static bool CreateNewZipFileFrom2Files(string ZipFails, string File1, string File2)
            {
                try
                {
                    // ZipFile.Create makes a new archive at the path; changes are buffered between
                    // BeginUpdate and CommitUpdate, and CommitUpdate writes them out.
                    var zip = ZipFile.Create(ZipFails);
                    zip.BeginUpdate();
                    // Each entry is stored under the file's bare name with no folder part;
                    // Get2FilesFromZipFile later routes entries by the extension of that name.
                    zip.Add(File1, @Path.GetFileName(File1));
                    zip.Add(File2, @Path.GetFileName(File2));
                    // A null password leaves the entries unencrypted.
                    zip.Password = null;
                    zip.CommitUpdate();
                    zip.Close();
                    return true;
                }
                catch (Exception ex)
                {
                    ErrRegister.ErrorReg(ex);
                    return false;
                }

            }

            /// <summary>
            /// Extracts every file entry to one of two fixed output paths, chosen by extension;
            /// directory entries are skipped. Entries ending in .zaldoc go to File2, and all
            /// others, .zal or not, go to File1. File.Create overwrites, so when several entries
            /// map to the same target the last one in archive order wins. Returns true, or false
            /// after logging an exception, which may leave one output already written.
            /// </summary>
            public static bool Get2FilesFromZipFile(string ZipFails, string File1, string File2)
            {
                String Password = null;
                try
                {
                    using (FileStream fsInput = File.OpenRead(ZipFails))
                    {
                        using (ZipFile zf = new ZipFile(fsInput))
                        {
                            if (!string.IsNullOrEmpty(Password))
                            {
                                zf.Password = Password; 
                                //  AES encrypted entries are handled automatically
                            }

                            foreach (ZipEntry zipEntry in zf)
                            {
                                if (!zipEntry.IsFile)
                                {
                                    continue;          
                                    
                                    // Ignore directories
                                }

                                
                                String entryFileName = zipEntry.Name;

                                byte[] buffer = new byte[4096];    
                                
                                    // 4K is optimum

                                string IzejasFails;

                                // A name such as x.zaldoc does not end with .zal, so the two tests
                                // never both match.
                                if (entryFileName.EndsWith(".zal"))
                                {
                                    IzejasFails = File1;
                                }
                                else if (entryFileName.EndsWith(".zaldoc"))
                                {
                                    IzejasFails = File2;
                                }
                                else
                                {
                                    IzejasFails = File1;
                                }

                                // Unzip file in buffered chunks. This is just as fast as unpacking
                                // to a buffer the full size of the file, but does not waste memory.
                                // The "using" will close the stream even if an exception occurs.
                                using (Stream zipStream = zf.GetInputStream(zipEntry))
                                using (Stream
 fsOutput = File.Create(IzejasFails))
                                {
                                    StreamUtils.Copy(zipStream, fsOutput, buffer);
                                }

                            }

                        }

                    }
                    return true;
                }
                catch (Exception ex)
                {
                    ErrRegister.ErrorReg(ex);
                    return false;
                }

            }

            /// <summary>
            /// True only when every character is an ASCII digit 0–9. An empty string has no
            /// characters and so returns true, and null throws. Signs, decimal points and spaces
            /// all give false, so "12" passes and "-1" does not.
            /// </summary>
            public static bool IsNumeric(string s)
            {
                foreach (char c in s)
                {
                    if (!(c >= '0' && c <= '9'))
                        return false;
                }
                return true;

            }

            /// <summary>
            /// Returns the first UTF-8 byte of the first non-blank character, not a code point: 'A'
            /// gives 65, while a non-ASCII letter such as 'Ā' gives only its lead byte 196. A null
            /// or all-blank input makes Trim or Substring throw, with no catch here.
            /// </summary>
            public static int Asc(string teksts)
            {
                teksts = teksts.Trim().Substring(0, 1);
                return Convert.ToInt32(System.Text.Encoding.UTF8.GetBytes(teksts)[0]);
            }

            /// <summary>
            /// Parses with Double.TryParse under the current culture, so the accepted decimal
            /// separator depends on the machine's settings. Null or any unparseable text gives 0,
            /// which the caller can't tell apart from a real zero.
            /// </summary>
            public static double Val(string expression)
            {
                if (expression == null)
                {
                    return 0;
                }
                double result = 0;

                if (Double.TryParse(expression, out result))
                {
                    return result;
                }
                else
                {
                    return 0;
                }

            }

            /// <summary>
            /// Returns the SHA-256 of the ASCII bytes as 64 uppercase hex characters with the
            /// dashes removed; ASCII encoding turns any non-ASCII character into '?' before
            /// hashing.
            /// </summary>
            public static string Hash(string value)
            {
                return System.BitConverter.ToString(SHA256.Create().ComputeHash(Encoding.ASCII.GetBytes(value))).Replace("-", string.Empty);

            }

            /// <summary>
            /// Builds the path under HKCU from the fixed root plus the application name and, only
            /// when an application is given, the section; with no application the root key itself
            /// is read. A missing key or value yields valueDefault. A stored non-string value makes
            /// the cast throw, and there is no catch here.
            /// </summary>
            public static string GetSetting(string applicationName, string sectionName, string key, string valueDefault)
            {
                if (!DLLSecurity.IrDrošs())
                {
                    return "";
                }

                StringBuilder registryPath = new StringBuilder("Software\\VB and VBA Program Settings");
                if (!string.IsNullOrEmpty(applicationName))
                {
                    registryPath.Append('\\');
                    registryPath.Append(applicationName);
                    if (!string.IsNullOrEmpty(sectionName))
                    {
                        registryPath.Append('\\');
                        registryPath.Append(sectionName);
                    }
                }
                RegistryKey registryKeyObj = Registry.CurrentUser.OpenSubKey(registryPath.ToString());
                if (registryKeyObj == null)
                {
                    return valueDefault;
                }

                return (string)registryKeyObj.GetValue(key, valueDefault);

            }

            /// <summary>
            /// Writes one string value under root\application\section in HKCU, creating the key
            /// chain as needed. An empty or null argument returns an empty string without writing,
            /// so an empty value can't be stored through here. Returns the written value on
            /// success, or an empty string after logging a failure.
            /// </summary>
            public static string SetSetting(string applicationName, string sectionName, string key, string value)
            {
                if (!DLLSecurity.IrDrošs())
                {
                    return "";
                }

                if (applicationName == "" || applicationName == null)
                {
                    return "";
                }

                if (sectionName == "" || sectionName == null)
                {
                    return "";
                }

                if (key == "" || key == null)
                {
                    return "";
                }

                if (value == "" || value == null)
                {
                    return "";
                }

                try
                {
                    RegistryKey subKey = Registry.CurrentUser.CreateSubKey(@"Software\VB and VBA Program Settings\" + applicationName + @"\" + sectionName);
                    subKey.SetValue(key, value);
                    subKey.Close();
                    return value;

                }
                catch (Exception ex)
                {
                    Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbSyspaz);
                    return "";
                }


            }

            /// <summary>
            /// Works like SetSetting, but the caller gives the whole subkey path relative to HKCU.
            /// </summary>
            public static string SetValuesRegistry(string SubKey, string Name, string Vertiba)
            {
                if (!DLLSecurity.IrDrošs())
                {
                    return "";
                }

                if (SubKey == "" || SubKey == null)
                {
                    return "";
                }

                if (Name == "" || Name == null)
                {
                    return "";
                }

                if (Vertiba == "" || Vertiba == null)
                {
                    return "";
                }

                try
                {
                    RegistryKey subKey = Registry.CurrentUser.CreateSubKey(SubKey);
                    subKey.SetValue(Name, Vertiba);
                    subKey.Close();
                    return Vertiba;

                }
                catch (Exception ex)
                {
                    Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbSyspaz);
                    return "";
                }


            }

            /// <summary>
            /// Reads a value from a caller-given HKCU subkey; Convert.ToString turns a missing
            /// value into an empty string and any other stored type into its string form. Empty
            /// arguments, a missing key, a failed IrDrošs check and a caught exception also return
            /// an empty string, so callers can't tell these from an empty stored value.
            /// </summary>
            public static string GetValuesRegistry(string SubKey, string Name)
            {
                if (!DLLSecurity.IrDrošs())
                {
                    return "";
                }

                if (SubKey == "" || SubKey == null)
                {
                    return "";
                }


                if (Name == "" || Name == null)
                {
                    return "";
                }

                string Vertiba = "";

                try
                {
                    RegistryKey subKey = Registry.CurrentUser.OpenSubKey(SubKey);
                    if (subKey != null)
                    {
                        Vertiba = Convert.ToString(subKey.GetValue(Name));
                        subKey.Close();
                        return Vertiba;
                    }
                    else
                    {

                        return "";

                    }


                }
                catch (Exception ex)
                {
                    Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbSyspaz);
                    return "";
                }

            }

            /// <summary>
            /// Counts intervals from dateOne to dateTwo, giving a negative result when dateTwo is
            /// earlier. Time-based cases cast the TimeSpan total to long, truncating toward zero.
            /// Month, Quarter and Year count calendar boundaries and ignore days, so two dates one
            /// day apart across a month end give Month 1 but Day 1 only if a full 24 hours passed.
            /// </summary>
            public static long
 DateDiff(DateInterval intervalType, System.DateTime dateOne, System.DateTime dateTwo)
            {
                switch (intervalType)
                {
                    case DateInterval.Day:
                    case DateInterval.DayOfYear:
                        // Day and DayOfYear share this branch: 36 hours give TotalDays 1.5,
                        // truncated to 1.
                        System.TimeSpan spanForDays = dateTwo - dateOne;
                        return (long)spanForDays.TotalDays;
                    case DateInterval.Hour:
                        System.TimeSpan spanForHours = dateTwo - dateOne;
                        return (long)spanForHours.TotalHours;
                    case DateInterval.Minute:
                        System.TimeSpan spanForMinutes = dateTwo - dateOne;
                        return (long)spanForMinutes.TotalMinutes;
                    case DateInterval.Month:
                        // From month 11 of one year to month 2 of the next gives 1·12 + (2 − 11) =
                        // 3.
                        return ((dateTwo.Year - dateOne.Year) * 12) + (dateTwo.Month - dateOne.Month);
                    case DateInterval.Quarter:
                        // Quarters 1–4 come from rounding month/3 up: month 3 gives 1.0, so
                        // quarter 1, and month 4 gives 1.33, so quarter 2.
                        long dateOneQuarter = (long)System.Math.Ceiling(dateOne.Month / 3.0);
                        long dateTwoQuarter = (long)System.Math.Ceiling(dateTwo.Month / 3.0);
                        return (4 * (dateTwo.Year - dateOne.Year)) + dateTwoQuarter - dateOneQuarter;
                    case DateInterval.Second:
                        System.TimeSpan spanForSeconds = dateTwo - dateOne;
                        return (long)spanForSeconds.TotalSeconds;
                    case DateInterval.Weekday:
                        System.TimeSpan spanForWeekdays = dateTwo - dateOne;
                        // Counts whole seven-day spans: 13 days give 1.857, truncated to 1.
                        return (long)(spanForWeekdays.TotalDays / 7.0);
                    case DateInterval.WeekOfYear:
                        System.DateTime dateOneModified = dateOne;
                        System.DateTime dateTwoModified = dateTwo;
                        // Both dates are moved back to the first day of their week as the current
                        // culture defines it, so the result counts week starts crossed; each loop
                        // runs at most six times.
                        while (dateTwoModified.DayOfWeek != System.Globalization.DateTimeFormatInfo.CurrentInfo.FirstDayOfWeek)
                        {
                            dateTwoModified = dateTwoModified.AddDays(-1);
                        }
                        while (dateOneModified.DayOfWeek != System.Globalization.DateTimeFormatInfo.CurrentInfo.FirstDayOfWeek)
                        {
                            dateOneModified = dateOneModified.AddDays(-1);
                        }
                        System.TimeSpan spanForWeekOfYear = dateTwoModified - dateOneModified;
                        return (long)(spanForWeekOfYear.TotalDays / 7.0);
                    case DateInterval.Year:
                        // Only the year numbers are subtracted, so the last day of one year to the
                        // first day of the next gives 1.
                        return dateTwo.Year - dateOne.Year;
                    default:
                        return 0;
                }
            }

            /// <summary>
            /// Selects the unit DateDiff counts; each member has its own case there, with Day and
            /// DayOfYear treated alike.
            /// </summary>
            public enum DateInterval
            {
                Day,
                DayOfYear,
                Hour,
                Minute,
                Month,
                Quarter,
                Second,
                Weekday,
                WeekOfYear,
                Year
            }

            /// <summary>
            /// Applies the IBAN mod-97 check and returns true only when the remainder is 1; a
            /// failed IrDrošs check, bad input or any exception gives false.
            /// </summary>
            public static bool
 ValidateBankAccount(string bankAccount)
            {
                if (!DLLSecurity.IrDrošs())
                {
                    return false;
                }
                try
                {
                    // ToUpper runs before the empty check, so a null argument throws here and the
                    // catch returns false.
                    bankAccount = bankAccount.ToUpper();
                    if (string.IsNullOrEmpty(bankAccount))
                    {
                        return false;
                    }
                    // The pattern is anchored only at the start and tests just the first
                    // character. A later character that is neither a letter nor a digit makes
                    // int.Parse throw, and the catch then returns false.
                    if (System.Text.RegularExpressions.Regex.IsMatch(bankAccount, @"^[A-Z0-9]"))
                    {
                        bankAccount = bankAccount.Replace(" ", string.Empty);
                        // Spaces are removed, then the first four characters (country code and
                        // check digits) move to the end. Input shorter than four characters makes
                        // Substring throw, giving false.
                        string bban = bankAccount.Substring(4, bankAccount.Length - 4) + bankAccount.Substring(0, 4);
                        int asciiShift = 55;
                        System.Text.StringBuilder sb = new System.Text.StringBuilder();
                        foreach (char c in bban)
                        {
                            int v;
                            // Letters become two-digit numbers by subtracting 55 from the
                            // character code: 'A' (65) gives 10 and 'Z' (90) gives 35.
                            if (char.IsLetter(c)) v = c - asciiShift;
                            else v = int.Parse(c.ToString());
                            sb.Append(v);
                        }
                        string checkSumString = sb.ToString();

                        int checksum = int.Parse(checkSumString.Substring(0, 1));
                        // The digit string is reduced one digit at a time, keeping the remainder
                        // below 97, so the running value never exceeds 969 and always fits in an
                        // int.
                        for (int i = 1; i < checkSumString.Length; i++)
                        {
                            int v = int.Parse(checkSumString.Substring(i, 1));
                            checksum *= 10;
                            checksum += v;
                            checksum %= 97;
                        }
                        return checksum == 1;
                    }
                    else
                    {
                        return false;
                    }
                }
                catch (Exception ex)
                {
                    ErrRegister.ErrorReg(ex);
                    return false;
                }
            }

            /// <summary>
            /// Trims the text and replaces every character outside the allowed set with '?'; the
            /// allowed set is Latin letters, digits, some punctuation, space and the listed Latvian
            /// letters. Empty or blank input returns an empty string.
            /// </summary>
            public static string ValidateCharInStringISO2022(string Teksts)
            {
                if (!DLLSecurity.IrDrošs())
                {
                    return "";
                }

                string SimboluKopa, FinalaTeksts;
                char Aizvietojums;

                // Šī procedūra pārveido tekstu uz vienkāršu teksta formātu, kāds nepieciešams ziņojumos un priekšname laukumā
                SimboluKopa = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz" + "0123456789.,-()/+':? ĀāĒēĪīŪūČčŅņĶķĻļŠšĢģŽž";

                Teksts = Teksts.Trim();

                if (Teksts == "")
                {

                    return "";
                }

                FinalaTeksts = Teksts;
                Aizvietojums = '?';
                // Each disallowed character is replaced everywhere in FinalaTeksts at once, so a
                // repeated one is just replaced again and the length never changes; 'ä', for
                // example, is not in the set and becomes '?'.
                foreach (char c in Teksts.ToCharArray())
                {
                    if (!SimboluKopa.Contains(Convert.ToString(c)))
                    {
                        FinalaTeksts = FinalaTeksts.Replace(c, Aizvietojums);
                    }
                }

                return FinalaTeksts;
            }
        }

        /// <summary>
        /// File-system helpers plus a registry lookup of stored licence numbers.
        /// </summary>
        public class Failu_Sistēma
        {

            /// <summary>
            /// Selects which registry section LicInfoInRegister reads; Biedrība falls to the branch
            /// that returns three empty strings.
            /// </summary>
            public enum ProgName
            {
                Zalktis,
                Welvadex,
                Biedrība
            }


            /// <summary>
            /// Returns the two stored licence numbers for a program and version as strings in slots
            /// 0 and 1, with slot 2 empty. Exceptions are logged, not thrown.
            /// </summary>
            internal static string[] LicInfoInRegister(ProgName Prognams, int Majors, int Minors)
            {
                string[] Atgriezt = new string[3];

                try
                {
                    if (Prognams == ProgName.Zalktis)
                    {
                        // Each value name is the major and minor version padded to four digits
                        // plus a suffix: version 2.5 gives 000200051 and 000200052. Joining both
                        // with '-' equals "-" only when both are empty; the block is then skipped
                        // and the array keeps its null elements.
                        if (Dažādi.GetSetting("Quarevel", "Zalktis", (Majors).ToString("0000") + (Minors).ToString("0000") + "1", "") + "-" + Dažādi.GetSetting("Quarevel", "Zalktis", (Majors).ToString("0000") + (Minors).ToString("0000") + "2", "") != "-")
                        {
                            // int.Parse throws on an empty or non-numeric value. If only one of
                            // the pair is set, the exception is logged and the array comes back
                            // all null or with only slot 0 filled.
                            Atgriezt[0] = int.Parse(Dažādi.GetSetting("Quarevel", "Zalktis", (Majors).ToString("0000") + (Minors).ToString("0000") + "1", "")).ToString();
                            Atgriezt[1] = int.Parse(Dažādi.GetSetting("Quarevel", "Zalktis", (Majors).ToString("0000") + (Minors).ToString("0000") + "2", "")).ToString();
                            Atgriezt[2] = "";
                        }

                    }
                    else if (Prognams == ProgName.Welvadex)
                    {
                        if (Dažādi.GetSetting("Quarevel", "Welvadex", (Majors).ToString("0000") + (Minors).ToString("0000") + "1", "") + "-" + Dažādi.GetSetting("Quarevel", "Welvadex", (Majors).ToString("0000") + (Minors).ToString("0000") + "2", "") != "-")
                        {
                            Atgriezt[0] = Convert.ToInt32(Dažādi.GetSetting("Quarevel", "Welvadex", (Majors).ToString("0000") + (Minors).ToString("0000") + "1", "")).ToString();
                            Atgriezt[1] = Convert.ToInt32(Dažādi.GetSetting("Quarevel", "Welvadex", (Majors).ToString("0000") + (Minors).ToString("0000") + "2", "")).ToString();
                            Atgriezt[2] = "";
                        }
                    }
                    else
                    {
                        Atgriezt[0] = "";
                        Atgriezt[1] = "";
                        Atgriezt[2] = "";
                    }

                }
                catch (Exception ex)
                {
                    ErrRegister.ErrorReg(ex);
                }


                return Atgriezt;

            }


            /// <summary>
            /// Tries to open the file read-write with no sharing; an IOException, such as a sharing
            /// violation, means true. FileMode.OpenOrCreate creates an empty file when the path
            /// doesn't exist. Exceptions other than IOException, such as
            /// UnauthorizedAccessException, are not caught.
            /// </summary>
            public static bool FileInUse(string path)
            {
                try
                {
                    using (FileStream fs = new FileStream(path, FileMode.OpenOrCreate,
                        FileAccess.ReadWrite, FileShare.None)) { }
                }
                catch (IOException ex)
                {
                    ErrRegister.ErrorReg(ex);
                    return true;
                }
                return false;
            }

            /// <summary>
            /// Creates Path0\Folder1\Folder2 where missing and adds Modify rights for the built-in
            /// Users group; Path0 must already exist or false is returned. Folders that already
            /// exist keep their current access rules. section records the last step reached, so the
            /// logged message shows where an exception arose. This is an instance method, so
            /// callers need a Failu_Sistēma object.
            /// </summary>
            public bool CreateFolderForAllUsers(string Path0, string Folder1, string Folder2)
            {
                var section = 0;
                try
                {
                    section = 1;
                    if (!Directory.Exists(Path0)) return false;
                    section = 2;
                    string path1 = Path.Combine(Path0, Folder1);
                    string path2 = Path.Combine(path1, Folder2);
                    section = 3;
                    // The rule's identity is the built-in Users group SID.
                    SecurityIdentifier everyone = new SecurityIdentifier(
                                WellKnownSidType.BuiltinUsersSid, null);
                    section = 4;
                    if (!Directory.Exists(path1))
                    {
                        DirectoryInfo dInfo = Directory.CreateDirectory(path1);
                        DirectorySecurity dSecurity = dInfo.GetAccessControl();
                        // On path1 the rule has no inheritance flags, so it applies to that folder
                        // itself only.
                        dSecurity.AddAccessRule(new FileSystemAccessRule(everyone,
                                                FileSystemRights.Modify,
                                                AccessControlType.Allow));
                        dInfo.SetAccessControl(dSecurity);
                    }
                    section = 5;
                    if (!Directory.Exists(path2))
                    {
                        DirectoryInfo dInfo = Directory.CreateDirectory(path2);
                        DirectorySecurity dSecurity = dInfo.GetAccessControl();
                        // On path2 the rule is inherit-only with object and container inheritance.
                        // It therefore reaches files and subfolders created inside path2, but not
                        // path2 itself.
                        dSecurity.AddAccessRule(new FileSystemAccessRule(everyone,
                            FileSystemRights.Modify,
                            InheritanceFlags.ObjectInherit | InheritanceFlags.ContainerInherit,
                            PropagationFlags.InheritOnly, AccessControlType.Allow));
                        dInfo.SetAccessControl(dSecurity);
                    }

                    return true;

                }
                catch (Exception ex)
                {
                    var s = "CreateFolderForAllUsers: Path0: " + Path0 + "; Folder1: " + Folder1 + "; Folder2: " + Folder2 + "; Section: " + section.ToString();
                    ErrRegister.ErrorWithArgsReg(ex, s);
                    return false;
                }

            }



        }

        /// <summary>
        /// Decodes stored licence codes and decides whether the licence for the running version is
        /// valid.
        /// </summary>
        public class Licencēšana
        {

            /// <summary>
            /// Decodes the expiry-base date embedded in a licence code; any failed check returns
            /// the default date, year 1.
            /// </summary>
            internal static DateTime Iegut_Datumu_No_psw_ar_lic_datumu(string Psw_ar_lic_datumu)
            {
                DateTime Noklusetais_Datums = new DateTime(1, 1, 1, 0, 0, 0);
                int Diena = 0;
                int Mēnesis = 0;
                int Gads = 0;

                try
                {
                    if (!DLLSecurity.IrDrošs())
                    {
                        return new DateTime(1, 1, 1);
                    }

                    // At least eight characters are needed. Positions 1–2, 3–4 and 6–7 hold
                    // two-digit fields and position 5 a single check digit; position 0 belongs to
                    // the password part.
                    if (Psw_ar_lic_datumu.Length < 8)
                    {
                        return Noklusetais_Datums;
                    }

                    if (Class2.IsInt32Numeric((Psw_ar_lic_datumu.Substring(1, 2))) == false)
                    {
                        return Noklusetais_Datums;
                    }

                    if (Class2.IsInt32Numeric((Psw_ar_lic_datumu.Substring(3, 2))) == false)
                    {
                        return Noklusetais_Datums;
                    }

                    if (Class2.IsInt32Numeric((Psw_ar_lic_datumu.Substring(6, 2))) == false)
                    {
                        return Noklusetais_Datums;
                    }

                    if (Class2.IsInt32Numeric((Psw_ar_lic_datumu.Substring(5, 1))) == false)
                    {
                        return Noklusetais_Datums;
                    }
                    // Day is 35 minus the first field, and month and year are offset by the day:
                    // fields 25, 17 and 70 give day 10, month 12 + 10 − 17 = 5 and year 2100 − 10
                    // − 70 = 2020.
                    Diena = Convert.ToInt32(35 - Convert.ToInt32((Psw_ar_lic_datumu.Substring(1, 2))));
                    Mēnesis = Convert.ToInt32(12 + Diena - Convert.ToInt32((Psw_ar_lic_datumu.Substring(3, 2))));
                    Gads = Convert.ToInt32(2100 - Diena - Convert.ToInt32((Psw_ar_lic_datumu.Substring(6, 2))));
                    // The check digit must equal the last digit of day + month + year padded to
                    // four digits; in the example 10 + 5 + 2020 = 2035, so it must be 5.
                    if (Convert.ToInt32(Convert.ToInt32((Psw_ar_lic_datumu.Substring(5, 1)))) != Convert.ToInt32((Diena + Mēnesis + Gads).ToString("0000").Substring(3)))
                    {
                        return Noklusetais_Datums;
                    }



                }
                catch (Exception ex)
                {
                    ErrRegister.ErrorReg(ex);
                    return Noklusetais_Datums;
                }


                // The constructor runs outside the try, so fields that pass the check but give an
                // impossible date, such as month 13, throw to the caller.
                return new DateTime(Gads, Mēnesis, Diena);


            }


            /// <summary>
            /// Strips the date fields: the password is character 0 followed by everything from
            /// position 8, so "P" plus seven date characters plus "QRS" gives "PQRS". A code of
            /// exactly eight characters yields just its first character, and a shorter one an empty
            /// string.
            /// </summary>
            internal static string Iegut_Psw_No_psw_ar_lic_datumu(string Psw_ar_lic_datumu)
            {
                try
                {
                    if (Psw_ar_lic_datumu.Length < 8)
                    {
                        return "";
                    }

                    return Psw_ar_lic_datumu.Substring(0, 1) + Psw_ar_lic_datumu.Substring(8);
                }
                catch (Exception ex)
                {
                    ErrRegister.ErrorReg(ex);
                    return "";
                }
            }


            /// <summary>
            /// Reads both licence numbers and the licence code stored for this assembly's major and
            /// minor version, and requires both the password match and the date window. Any
            /// exception is swallowed and leaves the result false.
            /// </summary>
            public static bool Derigalicence()
            {
                long DienasLicencei = 60;
                long MēneņiLicencei = 36;
                bool Derigs = false;

                try
                {
                    if (!DLLSecurity.IrDrošs())
                    {
                        return false;
                    }
                    string LicencesKods;
                    int Licencenr1, Licencenr2, Majors1, Minors1;

                    Majors1 = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Major;
                    Minors1 = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.Minor;

                    // An empty first value means no licence is stored for this version, so false
                    // is returned before any parsing.
                    if ("" == Dažādi.GetSetting("Quarevel", "Zalktis", (Majors1).ToString("0000") + (Minors1).ToString("0000") + "1", "")) return false;

                    Licencenr1 = Convert.ToInt32(Dažādi.GetSetting("Quarevel", "Zalktis", (Majors1).ToString("0000") + (Minors1).ToString("0000") + "1", ""));
                    // Convert.ToInt32 throws on an empty or non-numeric second value; the bare
                    // catch below swallows it and the method returns false.
                    Licencenr2 = Convert.ToInt32(Dažādi.GetSetting("Quarevel", "Zalktis", (Majors1).ToString("0000") + (Minors1).ToString("0000") + "2", ""));
                    LicencesKods = Dažādi.GetSetting("Quarevel", "Zalktis", (Majors1).ToString("0000") + (Minors1).ToString("0000") + "3", "");
                    // Numbers outside 0–9999 are reset to 0, and psw then returns an empty string,
                    // which the password part of any code of eight or more characters never
                    // matches.
                    if (Licencenr1 < 0)
                    {

                        Licencenr1 = 0;
                    }

                    if (Licencenr2 < 0)
                    {

                        Licencenr2 = 0;
                    }

                    if (Licencenr1 > 9999)
                    {
                        Licencenr1 = 0;

                    }

                    if (Licencenr2 > 9999)
                    {

                        Licencenr2 = 0;
                    }


                    // The password part of the stored code must equal the one recomputed from this
                    // assembly's version and the two licence numbers.
                    if (Iegut_Psw_No_psw_ar_lic_datumu(LicencesKods) == psw(Majors1, Minors1, Licencenr1, Licencenr2) && LicencesKods != "")
                    {
                        Derigs = true;
                    }
                    else
                    {
                        Derigs = false;
                    }


                    // The empty branches keep Derigs as set above. A licence dated 2019 or earlier
                    // stays valid while 0 to 60 whole months have passed; one dated 2020 or later,
                    // while 0 to 36 months have passed. Anything else clears Derigs, including a
                    // future date or the year-1 date returned for a malformed code. DienasLicencei
                    // is compared with a month count here.
                    if ((DienasLicencei >= Dažādi.DateDiff(Dažādi.DateInterval.Month, Iegut_Datumu_No_psw_ar_lic_datumu(LicencesKods), DateTime.Now)) & 0 <= Dažādi.DateDiff(Dažādi.DateInterval.Month, Iegut_Datumu_No_psw_ar_lic_datumu(LicencesKods), DateTime.Now) & Iegut_Datumu_No_psw_ar_lic_datumu(LicencesKods).Year <= 2019)
                    {

                    }
                    else if (((MēneņiLicencei) >= Dažādi.DateDiff(Dažādi.DateInterval.Month, Iegut_Datumu_No_psw_ar_lic_datumu(LicencesKods), DateTime.Now)) & 0 <= Dažādi.DateDiff(Dažādi.DateInterval.Month, Iegut_Datumu_No_psw_ar_lic_datumu(LicencesKods), DateTime.Now) & Iegut_Datumu_No_psw_ar_lic_datumu(LicencesKods).Year >= (2020))
                    {

                    }
                    else
                    {

                        Derigs = false;


                    }


                }
                catch
                {
                    //Funkcijas izsaukumam jānotiek bez kļūdām.

                }

                return Derigs;
            }

            /// <summary>
            /// Builds the password as two uppercase hex numbers with no separator: 2·LicNr2² +
            /// LicNr1, then LicNr1² − LicNr2 + Major + Major·Minor. For LicNr1 = 3, LicNr2 = 2 and
            /// version 1.0: 8 + 3 = 11 gives "B" and 9 − 2 + 1 + 0 = 8 gives "8", so "B8". A
            /// negative second number prints as eight hex digits of its two's complement. Either
            /// number outside 1–9999 gives an empty string.
            /// </summary>
            internal static string psw(int Major1, int Minor1, int LicNr1, int LicNr2)
            {
                string psw = "";
                try
                {
                    if (LicNr1 > 0 & LicNr2 > 0 & LicNr1 <= 9999 & LicNr2 <= 9999)
                    {

                        string Virkne2 = ((int)(Math.Pow(LicNr2, 2) * 2 + LicNr1)).ToString("X");
                        string Virkne1 = ((int)(Math.Pow(LicNr1, 2) - LicNr2 + Major1 + Major1 * Minor1)).ToString("X");

                        psw = Virkne2 + Virkne1;
                    }
                    else
                    {
                        psw = "";
                    }


                }
                catch (Exception ex)
                {
                    ErrRegister.ErrorReg(ex);
                }
                return psw;
            }

        }

        /// <summary>
        /// Formats a date as full weekday name, two-digit day, full month name and four-digit year
        /// with en-US names, whatever the machine culture. It returns an empty string when IrDrošs
        /// fails, and also after logging any exception.
        /// </summary>
        public class DateConvert
        {
            public static string
 DateToEnglishExentedText(DateTime ConvertDate)
            {
                if (!DLLSecurity.IrDrošs())
                {
                    return string.Empty;
                }

                try
                {
                    string fdate = "dddd, dd MMMM yyyy";
                    System.Globalization.CultureInfo culture = new System.Globalization.CultureInfo("en-US");
                    return ConvertDate.ToString(fdate, culture);

                }
                catch (Exception ex)
                {
                    ErrRegister.ErrorReg(ex);
                    return "";
                }
            }
        }

        /// <summary>
        /// Separate from Failu_Sistēma.ProgName, which LicInfoInRegister takes; this one has only
        /// two members.
        /// </summary>
        private enum ProgName
        {
            Zalktis,
            Welvadex
        }
    }
}
