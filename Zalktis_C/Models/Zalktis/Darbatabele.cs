/*
 * Mutable row model with its own ID and an int DarbatabelessarakstsID of the same name and type as
 * the key of Darbatabelessaraksts. It also holds a decimal Numurs, a PersonalID, 31 string slots
 * D1 through D31 and two decimals, Tips1 and Tips2. Every value comes in through a single
 * positional constructor and stays writable afterward.
 */
namespace Zalktis_C.Models.Zalktis
{
    public class Darbatabele
    {
        public int DarbatabeleID { get; set; }
        public int DarbatabelessarakstsID { get; set; }
        /// <summary>
        /// Numurs is a decimal here, whereas Darbatabelessaraksts.Numurs is a string, so comparing
        /// the two needs a conversion.
        /// </summary>
        public decimal Numurs { get; set; }
        public int PersonalID { get; set; }
        /// <summary>
        /// D1 to D31 are separate properties rather than an array, so code that walks them in order
        /// must name each one or use reflection; all 31 exist on every instance and any of them may
        /// be null.
        /// </summary>
        public string D1 { get; set; }
        public string D2 { get; set; }
        public string D3 { get; set; }
        public string D4 { get; set; }
        public string D5 { get; set; }
        public string D6 { get; set; }
        public string D7 { get; set; }
        public string D8 { get; set; }
        public string D9 { get; set; }
        public string D10 { get; set; }
        public string D11 { get; set; }
        public string D12 { get; set; }
        public string D13 { get; set; }
        public string D14 { get; set; }
        public string D15 { get; set; }
        public string D16 { get; set; }
        public string D17 { get; set; }
        public string D18 { get; set; }
        public string D19 { get; set; }
        public string D20 { get; set; }
        public string D21 { get; set; }
        public string D22 { get; set; }
        public string D23 { get; set; }
        public string D24 { get; set; }
        public string D25 { get; set; }
        public string D26 { get; set; }
        public string D27 { get; set; }
        public string D28 { get; set; }
        public string D29 { get; set; }
        public string D30 { get; set; }
        public string D31 { get; set; }
        /// <summary>
        /// Tips1 and Tips2 are stored as given, since nothing in this class derives them from D1 to
        /// D31.
        /// </summary>
        public decimal Tips1 { get; set; }
        public decimal Tips2 { get; set; }


        /// <summary>
        /// The constructor takes 37 positional arguments in property order: the four leading
        /// values, then D1 to D31, then Tips1 and Tips2. Because D1_ to D31_ are all strings,
        /// passing them one position off compiles silently and shifts every later slot.
        /// </summary>
        public Darbatabele(int DarbatabeleID_, int DarbatabelessarakstsID_, decimal Numurs_, int PersonalID_, string D1_, string D2_, string D3_, string D4_, string D5_, string D6_, string D7_, string D8_, string D9_, string D10_, string D11_, string D12_, string D13_, string D14_, string D15_, string D16_, string D17_, string D18_, string D19_, string D20_, string D21_, string D22_, string D23_, string D24_, string D25_, string D26_, string D27_, string D28_, string D29_, string D30_, string D31_, decimal Tips1_, decimal Tips2_)
        {
            DarbatabeleID = DarbatabeleID_;
            DarbatabelessarakstsID = DarbatabelessarakstsID_;
            Numurs = Numurs_;
            PersonalID = PersonalID_;
            D1 = D1_;
            D2 = D2_;
            D3 = D3_;
            D4 = D4_;
            D5 = D5_;
            D6 = D6_;
            D7 = D7_;
            D8 = D8_;
            D9 = D9_;
            D10 = D10_;
            D11 = D11_;
            D12 = D12_;
            D13 = D13_;
            D14 = D14_;
            D15 = D15_;
            D16 = D16_;
            D17 = D17_;
            D18 = D18_;
            D19 = D19_;
            D20 = D20_;
            D21 = D21_;
            D22 = D22_;
            D23 = D23_;
            D24 = D24_;
            D25 = D25_;
            D26 = D26_;
            D27 = D27_;
            D28 = D28_;
            D29 = D29_;
            D30 = D30_;
            D31 = D31_;
            Tips1 = Tips1_;
            Tips2 = Tips2_;
        }
    }
}
