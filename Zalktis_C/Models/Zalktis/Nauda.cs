/*
 * Holds one record made of an int id and five strings, each assigned by the constructor through
 * its property setter and changeable afterwards without any checks.
 */
namespace Zalktis_C.Models.Zalktis
{
    public class Nauda
    {
        private int _ValutaID;
        private string _Kods;
        private string _Nosaukums;
        private string _Sika;
        private string _NosaukumsDaudz;
        private string _SikaDaudz;
        /// <summary>
        /// All five string parameters are positional and share one type, so swapping Sika_ with
        /// NosaukumsDaudz_, or any other pair, gives no compile error; arguments must follow this
        /// order.
        /// </summary>
        public Nauda(int ValutaID_, string Kods_, string Nosaukums_, string Sika_, string NosaukumsDaudz_, string SikaDaudz_) 
        {
            ValutaID = ValutaID_;
            Kods = Kods_;
            Nosaukums = Nosaukums_;
            Sika = Sika_;
            NosaukumsDaudz = NosaukumsDaudz_;
            SikaDaudz = SikaDaudz_;  
        }  
        public int ValutaID 
        {
            get
            {
                return _ValutaID;
            }
            set
            {
                _ValutaID = value;
            }
        }
        /// <summary>
        /// Kods is a string kept apart from the int ValutaID; nothing here keeps the two consistent
        /// with each other.
        /// </summary>
        public string Kods 
        {
            get
            {
                return _Kods;
            }
            set
            {
                _Kods = value;
            }
        }
        public string Nosaukums 
        {
            get
            {
                return _Nosaukums;
            }
            set
            {
                _Nosaukums = value;
            }
        }
        public string Sika 
        {
            get
            {
                return _Sika;
            }
            set
            {
                _Sika = value;
            }
        }
        /// <summary>
        /// NosaukumsDaudz and SikaDaudz are stored separately from Nosaukums and Sika; setting one
        /// of them leaves its counterpart unchanged.
        /// </summary>
        public string NosaukumsDaudz 
        {
            get
            {
                return _NosaukumsDaudz;
            }
            set
            {
                _NosaukumsDaudz = value;
            }
        }
        public string SikaDaudz 
        {
            get
            {
                return _SikaDaudz;
            }
            set
            {
                _SikaDaudz = value;
            }
        }

    }
}
