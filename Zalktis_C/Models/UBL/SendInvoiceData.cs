/*
 * Holds what is needed to send one invoice: connection settings, sender and recipient identifiers,
 * a title and description, and the invoice XML itself. MessageTitle and InvoiceXml start null and
 * must be set by the caller.
 */
namespace Zalktis_C.Models.UBL
{
    public class SendInvoiceData
    {
        /// <summary>
        /// Every property except MessageTitle and InvoiceXml gets a fixed literal here, so callers
        /// must overwrite the ones that have to differ.
        /// </summary>
        public SendInvoiceData()
        {
            this.ThumbPrint = "dfswdefsedf";
            this.ServiceAddress = "test.vraa.gov.lv/Vraa.Div.WebService.UnifiedInterface/UnifiedService.svc";
            this.Description = "Šis ir tests";
            this.FromTitle = "Testa Sūtītājs";
            this.MessageFrom = "_DEFAULT@40000000001";
            this.MessageTo = "_DEFAULT@40000000001";
        }

        public string ThumbPrint { get; set; }
        public string ServiceAddress { get; set; }
        public string MessageTitle { get; set; }
        public string Description { get; set; }
        public string FromTitle { get; set; }
        public string MessageFrom { get; set; }
        public string MessageTo { get; set; }
        public string InvoiceXml { get; set; }
    }
}
