namespace Zalktis_C.Models.Virsgramata
{
    /// <summary>
    /// Firm details returned for a registration number: name, VAT number and postal address. No
    /// field is required or length-limited, so any may be null.
    /// </summary>
    public class UR_DataModel
    {

        /// <summary>
        /// Nosaukums
        /// </summary>
        public string Name { get; set; }

        /// <summary>
        /// URNR 
        /// </summary>
        public string URNR { get; set; }

        /// <summary>
        /// PVNNR
        /// </summary>
        public string PVNNR { get; set; }

        /// <summary>
        /// Pasta indekss
        /// </summary>
        public string Pindex { get; set; }

        /// <summary>
        /// Pilseta
        /// </summary>
        public string PCity { get; set; }

        /// <summary>
        /// Iela
        /// </summary>
        public string Pstreet { get; set; }
    }
}
