// Stand-in for Microsoft.Office.Interop.Outlook (Outlook's COM interop), which cannot run here:
// Application.CreateItem gives a MailItem, and MailItem.Send writes the mail with its attachments
// as an .eml file (through MimeKit) into the folder named by the appSettings key "OutlookFolder";
// when it is not set, into Zalktis/Outlook under the user's local application data folder. The
// folder is created when missing.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using MimeKit;

namespace Microsoft.Office.Interop.Outlook
{
    public enum OlItemType
    {
        olMailItem = 0
    }

    public class Application
    {
        public object CreateItem(OlItemType ItemType)
        {
            if (ItemType != OlItemType.olMailItem) throw new NotSupportedException(ItemType.ToString());
            return new MailItem();
        }
    }

    public class MailItem
    {
        public string Subject { get; set; } = "";
        public string Body { get; set; } = "";
        public string To { get; set; } = "";
        public string CC { get; set; } = "";
        public Attachments Attachments { get; } = new Attachments();

        private static string Folder()
        {
            string mape = ConfigurationManager.AppSettings["OutlookFolder"];
            if (string.IsNullOrEmpty(mape))
                mape = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Zalktis", "Outlook");
            return mape;
        }

        /// <summary>Writes the mail to a new .eml file in Folder().</summary>
        public void Send()
        {
            var vēstule = new MimeMessage();
            Adreses(vēstule.To, To);
            Adreses(vēstule.Cc, CC);
            vēstule.Subject = Subject ?? "";
            var saturs = new BodyBuilder { TextBody = Body ?? "" };
            foreach (var pielikums in Attachments.Saraksts)
                saturs.Attachments.Add(pielikums.Key, pielikums.Value);
            vēstule.Body = saturs.ToMessageBody();

            string mape = Folder();
            Directory.CreateDirectory(mape);
            string fails = Path.Combine(mape, DateTime.Now.ToString("yyyyMMdd-HHmmss-") + Guid.NewGuid().ToString("N") + ".eml");
            vēstule.WriteTo(fails);
        }

        private static void Adreses(InternetAddressList saraksts, string adreses)
        {
            foreach (var adrese in (adreses ?? "").Split(new[] { ';', ',' }, StringSplitOptions.RemoveEmptyEntries))
                if (adrese.Trim().Length > 0) saraksts.Add(MailboxAddress.Parse(adrese.Trim()));
        }
    }

    public class Attachments
    {
        // File name and content; the file is read when added, as it may be deleted before Send.
        internal readonly List<KeyValuePair<string, byte[]>> Saraksts = new List<KeyValuePair<string, byte[]>>();

        public void Add(object Source, object Type = null, object Position = null, object DisplayName = null)
        {
            string ceļš = Convert.ToString(Source);
            Saraksts.Add(new KeyValuePair<string, byte[]>(Path.GetFileName(ceļš), File.ReadAllBytes(ceļš)));
        }
    }
}
