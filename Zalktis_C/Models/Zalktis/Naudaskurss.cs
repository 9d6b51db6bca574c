/*
 * Holds one record of an int id, a double value, two DateTime values and a string, all assigned by
 * the constructor through the setters and replaceable later.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class Naudaskurss
    {
        private int _CurrencyRateID;
        /// <summary>
        /// Rate is a double, while the amounts in these models are decimal; combining them needs an
        /// explicit cast, as in amount * (decimal)Rate, and binary doubles such as 0.1 are not
        /// exact.
        /// </summary>
        private double _Rate;
        private DateTime _Datums;
        private string _Valutaskods;
        /// <summary>
        /// Datums and TimeStamp are independent DateTime values; nothing here ties one to the
        /// other.
        /// </summary>
        private DateTime _TimeStamp;
        public Naudaskurss(int CurrencyRateID_, double Rate_, DateTime Datums_, string Valutaskods_, DateTime TimeStamp_) 
        {
            CurrencyRateID = CurrencyRateID_;
            Rate = Rate_;
            Datums = Datums_;
            Valutaskods = Valutaskods_;
            TimeStamp = TimeStamp_;  
        }  
        public int CurrencyRateID 
        {
            get
            {
                return _CurrencyRateID;
            }
            set
            {
                _CurrencyRateID = value;
            }
        }
        public double Rate 
        {
            get
            {
                return _Rate;
            }
            set
            {
                _Rate = value;
            }
        }
        public DateTime Datums 
        {
            get
            {
                return _Datums;
            }
            set
            {
                _Datums = value;
            }
        }
        public string Valutaskods 
        {
            get
            {
                return _Valutaskods;
            }
            set
            {
                _Valutaskods = value;
            }
        }
        public DateTime TimeStamp 
        {
            get
            {
                return _TimeStamp;
            }
            set
            {
                _TimeStamp = value;
            }
        }

    }
}
