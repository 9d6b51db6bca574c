/*
 * Holds one invoice line's quantity, unit, amounts, item name and VAT data, with VatType
 * defaulting to "S". BasicInvoice.ToUBL reads these values to build lines and subtotals.
 */
namespace Lorlarex.EInvoicing
{
    public class BasicInvoiceLine
    {
        public BasicInvoiceLine()
        {
            VatType = "S";
        }

        public string ID { get; set; }
        public decimal Quantity { get; set; }
        public string Unit { get; set; }
        public decimal TotalAmount { get; set; }
        public decimal TotalAmountBeforeTax { get; set; }

        public string ItemName { get; set; }
        public decimal VatRate { get; set; }
        public string VatType { get; set; }
    }
}
