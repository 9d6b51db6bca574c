namespace ObdeNia.Models
{
    public class Total_Entries
    {
        public A1 A { get; set; }
    }
    /// <summary>
    /// Same shape as A but with amount in place of vat_amount; kept separate so the two JSON shapes
    /// can differ.
    /// </summary>
    public class A1
    {
        public string VATid { get; set; }
        public int percentage { get; set; }
        public float amount { get; set; }
    }
}
