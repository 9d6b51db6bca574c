using System.Collections.Generic;
using System.Xml.Serialization;

namespace Zalktis_C.Models.EE_EInvoice12
{
    /// <summary>
    /// A file of the Estonian e-invoice standard 1.2, read with XmlSerializer: the invoices with
    /// the parties, dates, sums, item lines and currency the import takes from them. Dates are
    /// kept as the text of the file (yyyy-MM-dd), since a due date may be empty; a list with no
    /// element in the file is empty.
    /// </summary>
    [XmlRoot("E_Invoice")]
    public class E_Invoice
    {
        [XmlElement("Invoice")]
        public List<Invoice> Invoice { get; set; } = new List<Invoice>();
    }

    public class Invoice
    {
        [XmlAttribute]
        public string invoiceId { get; set; }

        public InvoiceParties InvoiceParties { get; set; }
        public InvoiceInformation InvoiceInformation { get; set; }

        [XmlElement("InvoiceSumGroup")]
        public List<InvoiceSumGroup> InvoiceSumGroup { get; set; } = new List<InvoiceSumGroup>();

        public InvoiceItem InvoiceItem { get; set; }
        public PaymentInfo PaymentInfo { get; set; }
    }

    public class InvoiceParties
    {
        public Party SellerParty { get; set; }
        public Party BuyerParty { get; set; }
    }

    public class Party
    {
        public string Name { get; set; }
        public string RegNumber { get; set; }
        public string VATRegNumber { get; set; }
    }

    public class InvoiceInformation
    {
        public string DocumentName { get; set; }
        public string InvoiceNumber { get; set; }
        public string InvoiceDate { get; set; }
        public string DueDate { get; set; }
    }

    public class InvoiceSumGroup
    {
        public decimal Rounding { get; set; }
        public decimal TotalVATSum { get; set; }
        public decimal TotalSum { get; set; }
    }

    public class InvoiceItem
    {
        [XmlElement("InvoiceItemGroup")]
        public List<InvoiceItemGroup> InvoiceItemGroup { get; set; } = new List<InvoiceItemGroup>();
    }

    public class InvoiceItemGroup
    {
        [XmlElement("ItemEntry")]
        public List<ItemEntry> ItemEntry { get; set; } = new List<ItemEntry>();
    }

    public class ItemEntry
    {
        public string Description { get; set; }

        [XmlElement("ItemDetailInfo")]
        public List<ItemDetailInfo> ItemDetailInfo { get; set; } = new List<ItemDetailInfo>();

        public decimal ItemSum { get; set; }
        public VAT VAT { get; set; }
    }

    public class ItemDetailInfo
    {
        public string ItemUnit { get; set; }
        public decimal ItemAmount { get; set; }
        public decimal ItemPrice { get; set; }
    }

    public class VAT
    {
        public decimal VATRate { get; set; }
        public decimal VATSum { get; set; }
    }

    public class PaymentInfo
    {
        public string Currency { get; set; }
    }
}
