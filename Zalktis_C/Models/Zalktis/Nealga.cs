/*
 * Holds one record of twenty-one values: four ints, one string, four DateTime values and twelve
 * decimal amounts. The constructor assigns each argument through its property setter, and each
 * property just reads or writes its field, so the record can be read and changed freely
 * afterwards. No value is computed from the others or checked: amounts, dates and codes are all
 * stored exactly as passed.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class Nealga
    {
        private int _NealgaID;
        private int _PersonalID;
        /// <summary>
        /// Kods and KodsTeksts are kept separately; changing Kods through its setter leaves
        /// KodsTeksts as it was, so both have to be set together to stay in step.
        /// </summary>
        private int _Kods;
        private string _KodsTeksts;
        private DateTime _Atskaitesdatums;
        /// <summary>
        /// Periodsno and Periodslidz are not checked against each other, so a Periodslidz before
        /// Periodsno is stored as it is; Atskaitesdatums and Izmdatums are not related to that
        /// range here either.
        /// </summary>
        private DateTime _Periodsno;
        private DateTime _Periodslidz;
        private DateTime _Izmdatums;
        /// <summary>
        /// The twelve decimal amounts from Ienemums to IIN are stored independently: with Ienemums
        /// 1000 and IIN 0, setting Ienemums to 2000 later leaves IIN at 0.
        /// </summary>
        private decimal _Ienemums;
        private decimal _Neapliekien;
        private decimal _Neapliekmin;
        private decimal _Atvieglapgad;
        /// <summary>
        /// Papildatvieglkods is an int code stored next to the decimal Papildatvieglsumma; nothing
        /// checks that a non-zero sum comes with a code, or the other way round.
        /// </summary>
        private int _Papildatvieglkods;
        private decimal _Papildatvieglsumma;
        private decimal _Vsaoisumma;
        private decimal _Iemprivpensfondos;
        private decimal _Dzivibasapdrospremijaaruzkraj;
        private decimal _Dzivibasapdrospremijabezuzkraj;
        private decimal _Izdevumi;
        private decimal _Ienakumsnokurarekina;
        private decimal _IIN;
        /// <summary>
        /// All twenty-one parameters are positional: Ienemums_ through Atvieglapgad_ are four
        /// decimals in a row, and Papildatvieglsumma_ through IIN_ are eight more. Any two swapped
        /// within those runs still compile and end up in each other's field, and Periodsno_ and
        /// Periodslidz_ are both DateTime. Call sites have to follow this exact order.
        /// </summary>
        public Nealga(int NealgaID_, int PersonalID_, int Kods_, string KodsTeksts_, DateTime Atskaitesdatums_, DateTime Periodsno_, DateTime Periodslidz_, DateTime Izmdatums_, decimal Ienemums_, decimal Neapliekien_, decimal Neapliekmin_, decimal Atvieglapgad_, int Papildatvieglkods_, decimal Papildatvieglsumma_, decimal Vsaoisumma_, decimal Iemprivpensfondos_, decimal Dzivibasapdrospremijaaruzkraj_, decimal Dzivibasapdrospremijabezuzkraj_, decimal Izdevumi_, decimal Ienakumsnokurarekina_, decimal IIN_) 
        {
            NealgaID = NealgaID_;
            PersonalID = PersonalID_;
            Kods = Kods_;
            KodsTeksts = KodsTeksts_;
            Atskaitesdatums = Atskaitesdatums_;
            Periodsno = Periodsno_;
            Periodslidz = Periodslidz_;
            Izmdatums = Izmdatums_;
            Ienemums = Ienemums_;
            Neapliekien = Neapliekien_;
            Neapliekmin = Neapliekmin_;
            Atvieglapgad = Atvieglapgad_;
            Papildatvieglkods = Papildatvieglkods_;
            Papildatvieglsumma = Papildatvieglsumma_;
            Vsaoisumma = Vsaoisumma_;
            Iemprivpensfondos = Iemprivpensfondos_;
            Dzivibasapdrospremijaaruzkraj = Dzivibasapdrospremijaaruzkraj_;
            Dzivibasapdrospremijabezuzkraj = Dzivibasapdrospremijabezuzkraj_;
            Izdevumi = Izdevumi_;
            Ienakumsnokurarekina = Ienakumsnokurarekina_;
            IIN = IIN_;  
        }  
        public int NealgaID 
        {
            get
            {
                return _NealgaID;
            }
            set
            {
                _NealgaID = value;
            }
        }
        /// <summary>
        /// PersonalID is a plain int with no link checked here, so any value, 0 included, is
        /// accepted.
        /// </summary>
        public int PersonalID 
        {
            get
            {
                return _PersonalID;
            }
            set
            {
                _PersonalID = value;
            }
        }
        public int Kods 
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
        public string KodsTeksts 
        {
            get
            {
                return _KodsTeksts;
            }
            set
            {
                _KodsTeksts = value;
            }
        }
        /// <summary>
        /// All four dates are non-nullable DateTime values, so a record with no known date still
        /// holds one, for example DateTime.MinValue if the caller passed default.
        /// </summary>
        public DateTime Atskaitesdatums 
        {
            get
            {
                return _Atskaitesdatums;
            }
            set
            {
                _Atskaitesdatums = value;
            }
        }
        public DateTime Periodsno 
        {
            get
            {
                return _Periodsno;
            }
            set
            {
                _Periodsno = value;
            }
        }
        public DateTime Periodslidz 
        {
            get
            {
                return _Periodslidz;
            }
            set
            {
                _Periodslidz = value;
            }
        }
        public DateTime Izmdatums 
        {
            get
            {
                return _Izmdatums;
            }
            set
            {
                _Izmdatums = value;
            }
        }
        public decimal Ienemums 
        {
            get
            {
                return _Ienemums;
            }
            set
            {
                _Ienemums = value;
            }
        }
        public decimal Neapliekien 
        {
            get
            {
                return _Neapliekien;
            }
            set
            {
                _Neapliekien = value;
            }
        }
        public decimal Neapliekmin 
        {
            get
            {
                return _Neapliekmin;
            }
            set
            {
                _Neapliekmin = value;
            }
        }
        public decimal Atvieglapgad 
        {
            get
            {
                return _Atvieglapgad;
            }
            set
            {
                _Atvieglapgad = value;
            }
        }
        public int Papildatvieglkods 
        {
            get
            {
                return _Papildatvieglkods;
            }
            set
            {
                _Papildatvieglkods = value;
            }
        }
        public decimal Papildatvieglsumma 
        {
            get
            {
                return _Papildatvieglsumma;
            }
            set
            {
                _Papildatvieglsumma = value;
            }
        }
        public decimal Vsaoisumma 
        {
            get
            {
                return _Vsaoisumma;
            }
            set
            {
                _Vsaoisumma = value;
            }
        }
        public decimal Iemprivpensfondos 
        {
            get
            {
                return _Iemprivpensfondos;
            }
            set
            {
                _Iemprivpensfondos = value;
            }
        }
        /// <summary>
        /// The two Dzivibasapdrospremija amounts are separate decimals whose names differ only in
        /// their endings; a setter call on the wrong one compiles without any warning.
        /// </summary>
        public decimal Dzivibasapdrospremijaaruzkraj 
        {
            get
            {
                return _Dzivibasapdrospremijaaruzkraj;
            }
            set
            {
                _Dzivibasapdrospremijaaruzkraj = value;
            }
        }
        public decimal Dzivibasapdrospremijabezuzkraj 
        {
            get
            {
                return _Dzivibasapdrospremijabezuzkraj;
            }
            set
            {
                _Dzivibasapdrospremijabezuzkraj = value;
            }
        }
        public decimal Izdevumi 
        {
            get
            {
                return _Izdevumi;
            }
            set
            {
                _Izdevumi = value;
            }
        }
        /// <summary>
        /// Ienakumsnokurarekina is stored, not computed: changing Ienemums or Izdevumi afterwards
        /// leaves it as it was constructed.
        /// </summary>
        public decimal Ienakumsnokurarekina 
        {
            get
            {
                return _Ienakumsnokurarekina;
            }
            set
            {
                _Ienakumsnokurarekina = value;
            }
        }
        /// <summary>
        /// IIN is the last field and the last constructor parameter; like the other amounts it is
        /// only stored, so readers get exactly the value last passed in, with no rounding applied.
        /// </summary>
        public decimal IIN 
        {
            get
            {
                return _IIN;
            }
            set
            {
                _IIN = value;
            }
        }

    }
}
