/*
 * Holds one Hronokont row, the item type of Hrono.Hronokonts, as read-write properties over
 * private fields. There is no validation and no declared constructor, so a new instance starts
 * with zero numbers and null strings.
 */
namespace Zalktis_C.Models.Zalktis
{
    public class Hronokont
    {
        int _HronokontID;
        /// <summary>
        /// This is only an int copy of the key; nothing here ties it to the Hrono whose list
        /// contains this item.
        /// </summary>
        int _HronoID;
        string _DKonts;
        decimal _Ddaudzums;
        string _KKonts;
        string _PreceID;
        decimal _SummaLVL;
        decimal _Summa;
        string _Texts;
        int _Tips;
        string _Rezerve1;
        string _Rezerve2;
        string _Rezerve3;
        /// <summary>
        /// Cena is a double while Ddaudzums, Summa and SummaLVL are decimal. C# has no implicit
        /// conversion between these types, so an expression such as Ddaudzums * Cena compiles only
        /// with a cast, for example (decimal)Cena.
        /// </summary>
        double _Cena;
        string _PVN;
        string _Partija;
        string _AkcizeMarka;

        public int HronokontID { get => _HronokontID; set => _HronokontID = value; }
        public int HronoID { get => _HronoID; set => _HronoID = value; }
        public string DKonts { get => _DKonts; set => _DKonts = value; }
        public decimal Ddaudzums { get => _Ddaudzums; set => _Ddaudzums = value; }
        public string KKonts { get => _KKonts; set => _KKonts = value; }
        public string PreceID { get => _PreceID; set => _PreceID = value; }
        public decimal SummaLVL { get => _SummaLVL; set => _SummaLVL = value; }
        public decimal Summa { get => _Summa; set => _Summa = value; }
        public string Texts { get => _Texts; set => _Texts = value; }
        public int Tips { get => _Tips; set => _Tips = value; }
        public string Rezerve1 { get => _Rezerve1; set => _Rezerve1 = value; }
        public string Rezerve2 { get => _Rezerve2; set => _Rezerve2 = value; }
        public string Rezerve3 { get => _Rezerve3; set => _Rezerve3 = value; }
        public double Cena { get => _Cena; set => _Cena = value; }
        public string PVN { get => _PVN; set => _PVN = value; }
        public string Partija { get => _Partija; set => _Partija = value; }
        public string AkcizeMarka { get => _AkcizeMarka; set => _AkcizeMarka = value; }
    }
}
