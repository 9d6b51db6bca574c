/*
 * Holds one detail row as eleven separate values: two int identifiers, a string, a further int
 * identifier, four decimal amounts, an int rate and two more decimal amounts. The constructor
 * passes each argument through its property setter, and each property just reads or writes its
 * private field. An object is fully filled at construction and any value can be replaced later.
 * Nothing here computes or checks one value against another.
 */
namespace Zalktis_C.Models.Zalktis
{
    public class KvitsIzlietojumsDetal
    {
        private int _KvitsIzlietojumsDetalID;
        private int _KvitsIzlietojumsID;
        private string _Pakalpojums;
        private int _UzGID;
        private decimal _Daudzums;
        private decimal _Cena;
        private decimal _Vertiba;
        private decimal _Atlaides;
        private int _PvnLikme;
        private decimal _PvnSumma;
        private decimal _Summa;
        /// <summary>
        /// Parameters are positional, and Daudzums_ through Atlaides_ are four decimals in a row,
        /// so two swapped arguments there compile and are stored without any error; call sites have
        /// to follow this exact order.
        /// </summary>
        public KvitsIzlietojumsDetal(int KvitsIzlietojumsDetalID_, int KvitsIzlietojumsID_, string Pakalpojums_, int UzGID_, decimal Daudzums_, decimal Cena_, decimal Vertiba_, decimal Atlaides_, int PvnLikme_, decimal PvnSumma_, decimal Summa_) 
        {
            // Assigning through the properties rather than the backing fields means any logic
            // later put into a setter also runs during construction.
            KvitsIzlietojumsDetalID = KvitsIzlietojumsDetalID_;
            KvitsIzlietojumsID = KvitsIzlietojumsID_;
            Pakalpojums = Pakalpojums_;
            UzGID = UzGID_;
            Daudzums = Daudzums_;
            Cena = Cena_;  
            Vertiba = Vertiba_; 
            Atlaides = Atlaides_;
            PvnLikme = PvnLikme_;
            PvnSumma = PvnSumma_;
            Summa = Summa_;
        }  
        public int KvitsIzlietojumsDetalID 
        {
            get
            {
                return _KvitsIzlietojumsDetalID;
            }
            set
            {
                _KvitsIzlietojumsDetalID = value;
            }
        }
        public int KvitsIzlietojumsID 
        {
            get
            {
                return _KvitsIzlietojumsID;
            }
            set
            {
                _KvitsIzlietojumsID = value;
            }
        }
        public string Pakalpojums 
        {
            get
            {
                return _Pakalpojums;
            }
            set
            {
                _Pakalpojums = value;
            }
        }
        public int UzGID 
        {
            get
            {
                return _UzGID;
            }
            set
            {
                _UzGID = value;
            }
        }
        /// <summary>
        /// Daudzums, Cena and Vertiba are separate stored values: changing Daudzums from 2 to 3
        /// leaves Cena, Vertiba and Summa exactly as they were constructed.
        /// </summary>
        public decimal Daudzums 
        {
            get
            {
                return _Daudzums;
            }
            set
            {
                _Daudzums = value;
            }
        }
        public decimal Cena 
        {
            get
            {
                return _Cena;
            }
            set
            {
                _Cena = value;
            }
        }
        public decimal Vertiba 
        {
            get
            {
                return _Vertiba;
            }
            set
            {
                _Vertiba = value;
            }
        }
        public decimal Atlaides 
        {
            get
            {
                return _Atlaides;
            }
            set
            {
                _Atlaides = value;
            }
        }
        /// <summary>
        /// PvnLikme is an int while the amounts around it are decimal, so only whole numbers fit; a
        /// value such as 12.5 cannot be stored here.
        /// </summary>
        public int PvnLikme 
        {
            get
            {
                return _PvnLikme;
            }
            set
            {
                _PvnLikme = value;
            }
        }
        public decimal PvnSumma 
        {
            get
            {
                return _PvnSumma;
            }
            set
            {
                _PvnSumma = value;
            }
        }
        /// <summary>
        /// Summa is stored, not derived: whatever the constructor or a later setter call gave it
        /// stays, even if Vertiba, Atlaides or PvnSumma change afterwards.
        /// </summary>
        public decimal Summa 
        {
            get
            {
                return _Summa;
            }
            set
            {
                _Summa = value;
            }
        }

    }
}
