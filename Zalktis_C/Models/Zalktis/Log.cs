/*
 * Holds one row of ten values: three ints, two decimal amounts, four strings and a DateTime. The
 * constructor fills them through the property setters, and each can be replaced afterwards with no
 * checks. Summa and SummaLVL sit side by side with Valuta, but nothing here converts one into the
 * other.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class Log
    {
        private int _LogID;
        private int _HronoID;
        private int _Operacija;
        /// <summary>
        /// Summa and SummaLVL are independent decimals: a Log built with Summa 100 and SummaLVL
        /// 70.28 keeps both values, and setting Summa to 200 later leaves SummaLVL at 70.28.
        /// </summary>
        private decimal _Summa;
        private string _Valuta;
        private decimal _SummaLVL;
        /// <summary>
        /// Debets and Kredits are plain strings, so any text, an empty string or null is accepted
        /// without complaint.
        /// </summary>
        private string _Debets;
        private string _Kredits;
        private string _Ierakstaliet;
        private DateTime _Ierakstadat;
        /// <summary>
        /// Three ints lead the parameter list and three strings follow SummaLVL_, so swapping
        /// LogID_ with HronoID_, or Debets_ with Kredits_, still compiles; arguments have to follow
        /// this order.
        /// </summary>
        public Log(int LogID_, int HronoID_, int Operacija_, decimal Summa_, string Valuta_, decimal SummaLVL_, string Debets_, string Kredits_, string Ierakstaliet_, DateTime Ierakstadat_) 
        {
            LogID = LogID_;
            HronoID = HronoID_;
            Operacija = Operacija_;
            Summa = Summa_;
            Valuta = Valuta_;
            SummaLVL = SummaLVL_;
            Debets = Debets_;
            Kredits = Kredits_;
            Ierakstaliet = Ierakstaliet_;
            Ierakstadat = Ierakstadat_;  
        }  
        public int LogID 
        {
            get
            {
                return _LogID;
            }
            set
            {
                _LogID = value;
            }
        }
        public int HronoID 
        {
            get
            {
                return _HronoID;
            }
            set
            {
                _HronoID = value;
            }
        }
        public int Operacija 
        {
            get
            {
                return _Operacija;
            }
            set
            {
                _Operacija = value;
            }
        }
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
        public string Valuta 
        {
            get
            {
                return _Valuta;
            }
            set
            {
                _Valuta = value;
            }
        }
        public decimal SummaLVL 
        {
            get
            {
                return _SummaLVL;
            }
            set
            {
                _SummaLVL = value;
            }
        }
        public string Debets 
        {
            get
            {
                return _Debets;
            }
            set
            {
                _Debets = value;
            }
        }
        public string Kredits 
        {
            get
            {
                return _Kredits;
            }
            set
            {
                _Kredits = value;
            }
        }
        public string Ierakstaliet 
        {
            get
            {
                return _Ierakstaliet;
            }
            set
            {
                _Ierakstaliet = value;
            }
        }
        public DateTime Ierakstadat 
        {
            get
            {
                return _Ierakstadat;
            }
            set
            {
                _Ierakstadat = value;
            }
        }

    }
}
