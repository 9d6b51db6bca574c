/*
 * Holds one Hrono record: scalar values plus a Hronokont list and a PZrekviziti list, all exposed
 * as read-write properties over private fields. No constructor is declared, so the implicit
 * parameterless one leaves ints at 0, strings and both lists null, and each DateTime at
 * DateTime.MinValue; callers fill in the properties afterwards.
 */
using System;
using System.Collections.Generic;
using CalnoNor.Models.Bribezo;

namespace Zalktis_C.Models.Zalktis
{ 
    public class Hrono
    {
        int _HronoID;
        /// <summary>
        /// Kontets is a short, so assigning an int needs an explicit cast, and values outside
        /// -32768 to 32767 do not fit.
        /// </summary>
        short _Kontets;
        int _Tips;
        DateTime _Datums;
        string _DocName;
        string _Docnr;
        int _PersonalID;
        string _Valutaskods;
        string _Pamatojums;
        DateTime _Dateterm;
        string _Fadr;
        string _Kadr;
        int _GadaID;
        string _Rezerve1;
        string _Rezerve2;
        string _Rezerve3;
        DateTime _SagDatums;
        int _ProjektsID;
        string _Links;
        /// <summary>
        /// Both list fields start null, so calling Hronokonts.Add before assigning a list throws
        /// NullReferenceException. The setter stores the given reference, so changes made through
        /// either reference show in both. Nothing here keeps each item's HronoID equal to this
        /// HronoID.
        /// </summary>
        List<Hronokont> _Hronokonts;
        List<PZrekviziti> _PZrekvizitis;

        public int HronoID { get => _HronoID; set => _HronoID = value; }
        public short Kontets { get => _Kontets; set => _Kontets = value; }
        public int Tips { get => _Tips; set => _Tips = value; }
        public DateTime Datums { get => _Datums; set => _Datums = value; }
        public string DocName { get => _DocName; set => _DocName = value; }
        public string Docnr { get => _Docnr; set => _Docnr = value; }
        public int PersonalID { get => _PersonalID; set => _PersonalID = value; }
        public string Valutaskods { get => _Valutaskods; set => _Valutaskods = value; }
        public string Pamatojums { get => _Pamatojums; set => _Pamatojums = value; }
        public DateTime Dateterm { get => _Dateterm; set => _Dateterm = value; }
        public string Fadr { get => _Fadr; set => _Fadr = value; }
        public string Kadr { get => _Kadr; set => _Kadr = value; }
        public int GadaID { get => _GadaID; set => _GadaID = value; }
        public string Rezerve1 { get => _Rezerve1; set => _Rezerve1 = value; }
        public string Rezerve2 { get => _Rezerve2; set => _Rezerve2 = value; }
        public string Rezerve3 { get => _Rezerve3; set => _Rezerve3 = value; }
        public DateTime SagDatums { get => _SagDatums; set => _SagDatums = value; }
        public int ProjektsID { get => _ProjektsID; set => _ProjektsID = value; }
        public string Links { get => _Links; set => _Links = value; }
        public List<Hronokont> Hronokonts { get => _Hronokonts; set => _Hronokonts = value; }
        public List<PZrekviziti> PZrekvizitis { get => _PZrekvizitis; set => _PZrekvizitis = value; }
    }
}
