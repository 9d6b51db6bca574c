/*
 * Gathers details of a caught exception, the running assembly and the machine into an
 * ExceptionData record, and formats them as a plain-text report. The report goes to a message box
 * only for Channels.FileDbPaz, is appended to Zalktis.log on the system drive, and is posted as
 * JSON to an error-log web service. Errors inside each try block are swallowed. The web post is
 * not awaited.
 */
using System;
using System.Net.Http;
using System.Text;
using Newtonsoft.Json;
using Zalktis_C.Models;
using static Zalktis_C.Citi;

namespace Zalktis_C
{
    public class Logs
    {
        public enum Channels { FileDbPaz, FileDbSyspaz };

        /// <summary>
        /// ex must not be null; a null ex throws inside the try and the record is silently dropped.
        /// </summary>
        public static void WriterExceptionLogRecord(Exception ex, string Message, Channels Kanals)
        {
            ExceptionData logEntry = new ExceptionData();
            try
            {
                logEntry.Datums = DateTime.Now;
                logEntry.App = System.Reflection.Assembly.GetExecutingAssembly().FullName + System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString();
                System.IO.FileInfo fi = new System.IO.FileInfo(System.Reflection.Assembly.GetExecutingAssembly().Location);
                logEntry.AppDate = fi.LastWriteTime;
                logEntry.ExType = ex.HResult;

                if (ex.Source == null) logEntry.ExSource = "[Null]"; else logEntry.ExSource = ex.Source;
                logEntry.ExMethod = Convert.ToString(ex.TargetSite);
                if (ex.StackTrace == null) logEntry.ExStackTrace = "[Null]"; else logEntry.ExStackTrace = ex.StackTrace;
                if (ex.InnerException == null) logEntry.ExInnerExcep = "[Null]"; else logEntry.ExInnerExcep = ex.InnerException.StackTrace + ":" + ex.InnerException.Message;
                logEntry.ExMessage = ex.Message;
                // Frame 1 is the method that called this one. Its file name and line number appear
                // only when debug symbols are present; otherwise they come out empty and 0.
                System.Diagnostics.StackFrame stackFrame = new System.Diagnostics.StackFrame(1, true);
                logEntry.UserMessage = "File:" + stackFrame.GetFileName() + ":" + stackFrame.GetFileLineNumber().ToString() + "; Method:" + stackFrame.GetMethod().ToString() + Environment.NewLine + Message;

                logEntry.MachineName = Dažādi.IegutDatorVardu();
                logEntry.UserName = Dažādi.IegutLietotajVardu();

                string[] licInfo = { "", "", "" };

                logEntry.LicInfo1 = Convert.ToInt32(Dažādi.Val(licInfo[0]));
                logEntry.LicInfo2 = Convert.ToInt32(Dažādi.Val(licInfo[1]));
                logEntry.licInfo3 = Convert.ToString(licInfo[2]);

                logEntry.OsName = Environment.OSVersion.ToString();
                logEntry.ReleaseID = Class2.GetMachineReleaseID();

                logEntry.MonSize = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size.ToString();
                logEntry.AppPath = System.Reflection.Assembly.GetExecutingAssembly().Location;

                logEntry.PathDB = "";
                logEntry.PathDBType = "";

                // Records how the current culture formats 0 and 1 as numbers and currency; under
                // en-US this gives "0.00; $0.00, 1.00, $1.00".
                logEntry.NumericFormat = (0).ToString("0.00") + "; " + string.Format("{0:C2}", 0) + ", " + (1).ToString("0.00") + ", " + (1).ToString("C");
                logEntry.MachineID = Dažādi.GetMachineGuid();
                logEntry.IP = "";

                string logError;
                logError = "Programmas kļūdu paziņojums:" + Environment.NewLine + Environment.NewLine;
                logError += "******* exception time: " + DateTime.Now.ToString() + " ********" + Environment.NewLine;
                logError += String.Format("**{0}**{1}**{2}**", logEntry.App, logEntry.AppVersion, logEntry.AppDate) + Environment.NewLine;
                logError += String.Format("ex type: {0}", logEntry.ExType) + Environment.NewLine;
                logError += "name of app or object causing ex: " + logEntry.ExSource + Environment.NewLine;
                logError += "ex method: " + logEntry.ExMethod + Environment.NewLine;
                logError += "ex stack: " + logEntry.ExStackTrace + Environment.NewLine;
                logError += "ex inner: " + logEntry.ExInnerExcep + Environment.NewLine;
                logError += "ex msg: " + logEntry.ExMessage + Environment.NewLine;
                logError += "user msg: " + logEntry.UserMessage + Environment.NewLine + "----" + Environment.NewLine;

                logError += String.Format("Name: {0}; User: {1}; L: {2}-{3}", logEntry.MachineName, logEntry.UserName, logEntry.LicInfo1, logEntry.LicInfo2) + Environment.NewLine;
                logError += String.Format("OS: {0}; ReleaseID: {1}; Mon:{2}", logEntry.OsName, logEntry.ReleaseID, logEntry.MonSize) + Environment.NewLine;

                logError += "AppP: " + logEntry.AppPath + Environment.NewLine;
                logError += string.Format("DBPType: {0}; DBP: {1}", logEntry.PathDBType, logEntry.PathDB) + Environment.NewLine;

                logError += string.Format("MIP: {0};MID: {1}", logEntry.IP, logEntry.MachineID) + Environment.NewLine;

                logError += "numb: " + logEntry.NumericFormat + Environment.NewLine;
                logError += "*" + Environment.NewLine + Environment.NewLine;

                // The message box is modal, so the file and web writes below wait until the user
                // closes it.
                if (Kanals == Channels.FileDbPaz)
                {
                    System.Windows.Forms.MessageBox.Show(logError);
                }
                Logieraksts(logError);
                // WritetoLogdb is async void and returns at its first await, so this method can
                // finish while the POST is still running.
                WritetoLogdb(logEntry);
                logError = null;
            }
            catch { }
        }

        private static void WriteToLogFile(string ErrMsg)
        {
            // The drive letter comes from the system directory, so C:\Windows\System32 gives
            // C:\Datubaze\Zalktis.log.
            string datuLogpath = System.Environment.SystemDirectory.Substring(0, 1) + @":\Datubaze\Zalktis.log";

            try
            {
                if (System.IO.File.Exists(datuLogpath))
                {
                    using (System.IO.StreamWriter outputFile = System.IO.File.AppendText(datuLogpath))
                    {
                        outputFile.WriteLine(ErrMsg);
                        outputFile.Flush();
                        outputFile.Close();
                    }
                }
                else
                {
                    using (System.IO.TextWriter outputFile = new System.IO.StreamWriter(datuLogpath))
                    {
                        outputFile.WriteLine(ErrMsg);
                        outputFile.Flush();
                        outputFile.Close();
                    }
                }
            }
            catch (System.Exception)
            {
            }
        }

        private static void Logieraksts(string Teksts)
        {
            try
            {
                // Appends in UTF-16 and creates the file if it is absent. A missing Datubaze
                // folder or an access error throws, the exception is swallowed, and the entry is
                // lost.
                using (System.IO.StreamWriter outputFile = new System.IO.StreamWriter(@System.Environment.SystemDirectory.Substring(0, 1) + @":\Datubaze\Zalktis.log", true, System.Text.Encoding.Unicode))
                {
                    outputFile.Write("." + Environment.NewLine + Environment.NewLine + Teksts);
                    outputFile.Flush();
                    outputFile.Close();
                }
            }
            catch (System.Exception)
            {
            }
        }

        private static async void WritetoLogdb(ExceptionData er)
        {
            try
            {
                string URL;
                // "ErrMsg" is appended directly to this base, so a configured ErrorLogUrl needs a
                // trailing slash.
                URL = System.Configuration.ConfigurationManager.AppSettings["ErrorLogUrl"] ?? @"https://errorlog.example/api/v1/Zalktis/";

                URL += "ErrMsg";

                HttpContent content = new StringContent(JsonConvert.SerializeObject(er), Encoding.UTF8, "application/json");

                var httpClient = new HttpClient();
                var response = await httpClient.PostAsync(URL, content);

                // Success and failure both end the same way: the status code is only checked, not
                // acted on.
                if (response.IsSuccessStatusCode)
                    return;
            }
            catch (System.Exception)
            {
            }
            return;
        }
        
    }
}
