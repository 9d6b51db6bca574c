using System;
using System.IO;

namespace Lorlarex.EInvoicing
{
    /// <summary>
    /// Writes the e-invoicing events to EInvoice.log in the folder that also holds the e-address
    /// cache. A failure to write is ignored, so logging never hides the caller's own error.
    /// </summary>
    public static class Logger
    {
        private static readonly object Lock = new object();

        public static string LogFile
        {
            get { return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Fabrikam", "EInvoice", "EInvoice.log"); }
        }

        public static void Log(string message)
        {
            Write("INFO", message);
        }

        public static void Error(Exception ex, string message)
        {
            Write("ERROR", message + ": " + ex);
        }

        /// <summary>Logs the error and gives the exception to throw: the message, with the
        /// cause's message after it and the cause as its inner exception.</summary>
        public static Exception ErrorForThrow(Exception ex, string message)
        {
            Error(ex, message);
            return new Exception(message + ": " + ex.Message, ex);
        }

        private static void Write(string level, string message)
        {
            try
            {
                lock (Lock)
                {
                    Directory.CreateDirectory(Path.GetDirectoryName(LogFile));
                    File.AppendAllText(LogFile, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + " " + level + " " + message + Environment.NewLine);
                }
            }
            catch
            {
            }
        }
    }
}
