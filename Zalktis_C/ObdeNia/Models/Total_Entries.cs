namespace ObdeNia.Models
{
    public class Total_Entries
    {
        public TotalEntry A { get; set; }
    }
    /// <summary>
    /// Same shape as VatEntry but with amount in place of vat_amount; kept separate so the two JSON shapes
    /// can differ.
    /// </summary>
    public class TotalEntry
    {
        public string VATid { get; set; }
        public int percentage { get; set; }
        public float amount { get; set; }
    }
}
