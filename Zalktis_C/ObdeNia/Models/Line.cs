/*
 * Plain property bag for one line item: its position, quantity, SKU, name, prices, discount, unit,
 * VAT and reverse-VAT data, modifier, and created and updated timestamps. SerialNumber and
 * BatchCode are typed object, so they accept any assigned or deserialized value.
 */
using System;

namespace ObdeNia.Models
{
    public class Line
    {
        public int ID { get; set; }
        public int LineNo { get; set; }
        public int Qty { get; set; }
        public string SKU { get; set; }
        public string Name { get; set; }
        public string Type { get; set; }
        public float LineAmount { get; set; }
        public float LineSalesPrice { get; set; }
        public int LastUnitCost { get; set; }
        public int DiscountPercent { get; set; }
        public string UnitOfMeasure { get; set; }
        public string VAT { get; set; }
        public object SerialNumber { get; set; }
        public object BatchCode { get; set; }
        public int ReverseVAT { get; set; }
        public string ReverseVATCode { get; set; }
        public string ModifiedBy { get; set; }
        public DateTime Created { get; set; }
        public DateTime Updated { get; set; }
    }
}
