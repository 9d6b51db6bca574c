/*
 * Models one VAT entry, held in property A, with an id, a percentage and an amount.
 */
namespace ObdeNia.Models
{
    public class Vat_Entries
    {
        public VatEntry A { get; set; }
    }

    public class VatEntry
    {
        public string VATid { get; set; }
        public int percentage { get; set; }
        public float vat_amount { get; set; }
    }
}
