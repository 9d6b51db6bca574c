/*
 * Tests Zalktis_C helpers that sit outside the service clients. These include jobs gated to the
 * program, printing an invoice to the console, zipping a database with its documents, spelling
 * euro amounts in words, and the input dialogs. Tests that need files or a UI run inside the
 * LocalServicesDomain through services.Run and report back through domain data. The dialog test
 * relies on Answer: a WinForms timer set before each blocking dialog call finds the modal form
 * once it shows, then fills it in and closes it.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Lorlarex.EInvoicing;
using Xunit;
using Zalktis_C.Models.UBL;

namespace Zalktis_C.Tests
{
    public class LibraryJobTests : IClassFixture<LocalServicesDomain>
    {
        private readonly LocalServicesDomain services;

        public LibraryJobTests(LocalServicesDomain services)
        {
            this.services = services;
        }

        /// <summary>
        /// Called inside services.Run, this stores the value in the services' domain, where
        /// services.Get reads it.
        /// </summary>
        private static void Put(string key, object value) => AppDomain.CurrentDomain.SetData(key, value);

        /// <summary>DLLSecurity lets these work only under the Zalktis exe: a test host stays
        /// behind it, so the e-invoice, e-address, crypto and licence jobs are tried from the
        /// program.</summary>
        [Fact]
        public void GatedJobs_StayClosedOutsideTheProgram()
        {
            // Each gated call is expected to return its empty result, an empty string, null or
            // false, rather than throw.
            Assert.Equal("", UblLibraries.CreateLatvianEInvoice(new UBLMessageData { Lines = new List<UBLMessageDataLine>() }));
            Assert.Equal("", UblLibraries.SendInvoiceOverEAdrese(new SendInvoiceData()));
            Assert.Null(DeSerialize.XMLToMsgData(UBLInvoice21Example.Create()));
            Assert.Equal("", ClassCrypto.Encrypt("teksts", Convert.ToBase64String(new byte[32]), Convert.ToBase64String(new byte[16])));
            Assert.False(Citi.Licencēšana.Derigalicence());
        }

        [Fact]
        public void PrintInvoiceData_PrintsTheInvoiceReadFromUbl()
        {
            var invoice = new EInvoice();
            invoice.LoadXML(
                "<Invoice xmlns=\"urn:oasis:names:specification:ubl:schema:xsd:Invoice-2\"" +
                " xmlns:cac=\"urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2\"" +
                " xmlns:cbc=\"urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2\">" +
                "<cbc:UBLVersionID>2.1</cbc:UBLVersionID><cbc:ID>R 7</cbc:ID><cbc:IssueDate>2025-03-01</cbc:IssueDate>" +
                "<cbc:InvoiceTypeCode>380</cbc:InvoiceTypeCode><cbc:Note>Paldies</cbc:Note><cbc:DocumentCurrencyCode>EUR</cbc:DocumentCurrencyCode>" +
                "<cbc:AccountingCost>4000</cbc:AccountingCost>" +
                "<cac:AccountingSupplierParty><cac:Party><cbc:EndpointID schemeID=\"9939\">LV40003000000</cbc:EndpointID>" +
                "<cac:PartyName><cbc:Name>SIA Piemērs</cbc:Name></cac:PartyName><cac:PostalAddress><cbc:StreetName>Brīvības iela 1</cbc:StreetName></cac:PostalAddress></cac:Party></cac:AccountingSupplierParty>" +
                "<cac:PaymentMeans><cbc:PaymentMeansCode>30</cbc:PaymentMeansCode></cac:PaymentMeans>" +
                "<cac:LegalMonetaryTotal><cbc:PayableAmount currencyID=\"EUR\">121.00</cbc:PayableAmount></cac:LegalMonetaryTotal>" +
                "<cac:InvoiceLine><cbc:ID>1</cbc:ID><cbc:InvoicedQuantity unitCode=\"H87\">2</cbc:InvoicedQuantity>" +
                "<cbc:LineExtensionAmount currencyID=\"EUR\">100.00</cbc:LineExtensionAmount><cac:Item><cbc:Name>Galds</cbc:Name></cac:Item></cac:InvoiceLine>" +
                "</Invoice>");

            // Console.Out is swapped for a StringWriter to capture what PrintInvoiceData writes.
            // The finally block puts it back even if printing throws, so later output is not
            // swallowed.
            TextWriter console = Console.Out;
            var printed = new StringWriter();
            Console.SetOut(printed);
            try { DeSerialize.PrintInvoiceData(invoice.Document); }
            finally { Console.SetOut(console); }

            string text = printed.ToString();
            Assert.Contains("ID: R 7", text);
            Assert.Contains("AccountingCost: 4000", text);
            Assert.Contains("Supplier Party Name: SIA Piemērs", text);
            Assert.Contains("Supplier Party PostalAddress: Brīvības iela 1", text);
            Assert.Contains("PaymentMeans Code: 30", text);
            // Contains matches "121" whether the amount prints with or without decimals.
            Assert.Contains("LegalMonetaryTotal PayableAmount: 121", text);
            Assert.Contains("InvoiceLine Item Name: Galds", text);
        }

        [Fact]
        public void ZipHelpers_PackTheDatabaseAndDocumentsAndUnpackThemByExtension()
        {
            services.Run(() =>
            {
                // "Folder" is domain data set by LocalServicesDomain, so it can be read only
                // inside the services' domain.
                string folder = (string)AppDomain.CurrentDomain.GetData("Folder");
                File.WriteAllText(Path.Combine(folder, "firma.zal"), "datubāze");
                File.WriteAllText(Path.Combine(folder, "firma.zaldoc"), "dokumenti");
                string zip = Path.Combine(folder, "kopija.zip");
                // Packing takes the documents file first and the database second, while unpacking
                // takes the database path first.
                bool packed = Citi.Dažādi.CreateNewZipFileFrom2Files(zip, Path.Combine(folder, "firma.zaldoc"), Path.Combine(folder, "firma.zal"));
                // Each file still comes back with the content of the packed file with the same
                // extension, whatever the order of the paths.
                bool unpacked = Citi.Dažādi.Get2FilesFromZipFile(zip, Path.Combine(folder, "atjaunota.zal"), Path.Combine(folder, "atjaunota.zaldoc"));
                // A missing zip gives false rather than an exception.
                bool missing = Citi.Dažādi.Get2FilesFromZipFile(Path.Combine(folder, "nav.zip"), Path.Combine(folder, "x.zal"), Path.Combine(folder, "x.zaldoc"));
                Put("zip", packed + ";" + unpacked + ";" + missing + ";" +
                    File.ReadAllText(Path.Combine(folder, "atjaunota.zal")) + ";" + File.ReadAllText(Path.Combine(folder, "atjaunota.zaldoc")));
            });

            Assert.Equal("True;True;False;datubāze;dokumenti", services.Get("zip"));
        }

        [Fact]
        public void ToWordsEur_SpellsEurosAndCents_UnderACommaCulture()
        {
            CultureInfo before = Thread.CurrentThread.CurrentCulture;
            // lv-LV uses a comma as the decimal separator, so the spelling must not depend on how
            // the amount formats as text.
            Thread.CurrentThread.CurrentCulture = new CultureInfo("lv-LV");
            try
            {
                // 1234.5 gives the whole euros in words and the 50 cents as digits. A whole amount
                // such as 12 gives no cents part, and the expected strings fix the exact spacing.
                Assert.Equal("One Thousand Two Hundred Thirty Four Euro  and 50 cents", 1234.5m.ToWordsEur());
                Assert.Equal("Twelve Euro ", 12m.ToWordsEur());
            }
            finally { Thread.CurrentThread.CurrentCulture = before; }
        }

        [Fact]
        public void InputBoxes_GiveBackWhatTheUserChose()
        {
            services.Run(() =>
            {
                string name = "Jānis";
                // Answer must be set up before the dialog call, because InputBox blocks until the
                // dialog closes. The timer then fills the text box and clicks the accept button.
                Answer(f => { f.Controls.OfType<TextBox>().Single().Text = "Pēteris"; ((Button)f.AcceptButton).PerformClick(); });
                DialogResult typed = ClassBoxes.InputBox("Vārda labojums", "Ievadiet vārdu", ref name);

                int role = 0;
                Answer(f => { f.Controls.OfType<ComboBox>().Single().SelectedIndex = 2; ((Button)f.AcceptButton).PerformClick(); });
                // The ref value receives the selected index, 2, not the item text.
                DialogResult chosen = ClassInputBox.ComboInputBox("Lomas labojums", "Izvēlieties lomu", ref role, new[] { "Slēgts", "Administrators", "Parasts lietotājs" });

                var accounts = new DataTable();
                accounts.Columns.Add("ID", typeof(int));
                accounts.Columns.Add("Nosaukums", typeof(string));
                accounts.Rows.Add(10, "Kase");
                accounts.Rows.Add(20, "Banka");
                accounts.Rows.Add(30, "Avansi");
                int account = 20;
                // Row index 2 holds ID 30. The dialog is cancelled, yet the assertion expects
                // account to become 30, so the selected row's ID is written back even on Cancel.
                Answer(f => { f.Controls.OfType<ComboBox>().Single().SelectedIndex = 2; ((Button)f.CancelButton).PerformClick(); });
                DialogResult cancelled = ClassInputBox2.ComboInputBox("Konts", "Izvēlieties kontu", ref account, accounts);

                Put("boxes", typed + ":" + name + ";" + chosen + ":" + role + ";" + cancelled + ":" + account);
            });

            // The ref values are expected to change only as the answers set them: the typed text,
            // index 2 and ID 30.
            Assert.Equal("OK:Pēteris;OK:2;Cancel:30", services.Get("boxes"));
        }

        /// <summary>Answers the next modal dialog once it shows.</summary>
        private static void Answer(Action<Form> user)
        {
            // A WinForms timer ticks on the UI thread through the message loop, which the modal
            // dialog's own loop keeps pumping while ShowDialog blocks.
            var timer = new System.Windows.Forms.Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                // The most recently opened visible modal form is the dialog to answer. Until one
                // appears, the tick returns and the timer keeps polling every 100 ms.
                Form dialog = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal && f.Visible);
                if (dialog == null) return;
                // The timer is stopped and disposed before calling user, so each Answer acts on
                // only one dialog.
                timer.Stop();
                timer.Dispose();
                user(dialog);
            };
            timer.Start();
        }
    }
}
