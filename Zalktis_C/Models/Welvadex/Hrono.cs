/*
 * Carries one record of thirteen values, all supplied at construction and copied unchanged into
 * same-named public properties that stay writable afterwards.
 */
using System;

namespace Zalktis_C.Models.Welvadex
{
    public class Hrono
    {
        /// <summary>
        /// Arguments are positional, and several neighbours share a type: IerDatums_ and Dokdatums_
        /// are both DateTime, and DokSerija_ and DokNumurs_ are both strings. Swapping two of them
        /// still compiles and stores the values in the wrong properties. There is no parameterless
        /// constructor, so all thirteen values must be given at once.
        /// </summary>
        public Hrono(int HronoID_, int GadaID_, int Kontets_, DateTime IerDatums_, DateTime Dokdatums_, string DokNosaukums_, string DokSerija_, string DokNumurs_, int DokTips_, int DokKlientsID_, string AnalitRegNr_, string Pamatojums_, int DokTipsSadalijums_)
        {
            this.HronoID = HronoID_;
            this.GadaID = GadaID_;
            this.Kontets = Kontets_;
            this.IerDatums = IerDatums_;
            this.Dokdatums = Dokdatums_;
            this.DokNosaukums = DokNosaukums_;
            this.DokSerija = DokSerija_;
            this.DokNumurs = DokNumurs_;
            this.DokTips = DokTips_;
            this.DokKlientsID = DokKlientsID_;
            this.AnalitRegNr = AnalitRegNr_;
            this.Pamatojums = Pamatojums_;
            this.DokTipsSadalijums = DokTipsSadalijums_;
        }
        public int HronoID { get; set; }
        public int GadaID { get; set; }
        public int Kontets { get; set; }
        public DateTime IerDatums { get; set; }
        public DateTime Dokdatums { get; set; }
        public string DokNosaukums { get; set; }
        public string DokSerija { get; set; }
        public string DokNumurs { get; set; }
        public int DokTips { get; set; }
        public int DokKlientsID { get; set; }
        public string AnalitRegNr { get; set; }
        public string Pamatojums { get; set; }
        public int DokTipsSadalijums { get; set; }
    }
}
