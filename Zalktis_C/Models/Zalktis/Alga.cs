/*
 * Holds one record of identifiers, decimal amounts and integer flags as a plain mutable object,
 * with no calculation or checking of its own. Each value sits in a private backing field and is
 * exposed through a public property with a bare get and set. The single constructor takes all
 * thirty-nine values in field order and assigns them through those properties. There is no
 * parameterless constructor, so any code that builds an Alga must supply every value at once. Code
 * that reads the object later sees exactly what was passed in or what was last set.
 */
namespace Zalktis_C.Models.Zalktis
{
	/// <summary>
	/// The class does not override Equals or GetHashCode, so two Alga objects holding identical
	/// values still compare unequal and count as separate keys in hashed collections.
	/// </summary>
	public class Alga
	{

		/// <summary>
		/// This integer identifier is stored as given, because nothing in the class enforces
		/// uniqueness or a positive value, so zero and negative numbers are kept as they are.
		/// </summary>
		private int _AlgaID;
		/// <summary>
		/// This integer keeps another record's identifier as a plain number, and the class does not
		/// check that any such record exists.
		/// </summary>
		private int _AlgassarakstsID;
		/// <summary>
		/// Numurs is a decimal here, unlike the string Numurs of the list classes in this
		/// namespace, so it cannot keep leading zeros or letters, and code that moves values
		/// between the two must convert them.
		/// </summary>
		private decimal _Numurs;
		/// <summary>
		/// PersonalID has the same name as a property in the other classes of this namespace, but
		/// here it is only a stored integer with no lookup or validation behind it.
		/// </summary>
		private int _PersonalID;
		/// <summary>
		/// The decimal fields from here down are stored exactly as passed, with no rounding,
		/// scaling or sign check, so any precision or range rule must be applied by whoever fills
		/// them.
		/// </summary>
		private decimal _Faktdiena;
		private decimal _Plandiena;
		private decimal _Faktstunda;
		private decimal _Planstunda;
		private decimal _Faktalgasdiena;
		private decimal _PlanAlgasdiena;
		private decimal _Faktalgasstunda;
		private decimal _Planalgasstunda;
		private decimal _Piemaksa;
		private decimal _PiemaksaNakts;
		private decimal _PiemaksaVirsSt;
		private decimal _Atvalin;
		private decimal _Slimiba;
		private decimal _Neapliekmin;
		private decimal _Neapliekinval;
		private decimal _Neapliekapg;
		/// <summary>
		/// Fields whose names end in likme or Likme sit beside the other decimals, but the class
		/// never combines them with anything, so nothing keeps two related values consistent when
		/// only one of them is changed.
		/// </summary>
		private decimal _Socnemlikme;
		private decimal _Socdevlikme;
		private decimal _Socnem;
		private decimal _Socdev;
		private decimal _IIN;
		private decimal _Atvilkumi;
		private decimal _Avanss;
		private decimal _NeapliekIen;
		private decimal _IINLikme;
		private decimal _Neapliekpolrep;
		private decimal _Neaplieknacpretkd;
		private decimal _Attaisnotieizdev;
		private decimal _Iempensijuf;
		private decimal _Neapliekiempensijuf;
		private decimal _Citiienakumi;
        /// <summary>
        /// The four fields from here on are plain ints rather than bools, so any integer is
        /// accepted and stored, not just 0 or 1, and readers must decide for themselves how to
        /// treat other values.
        /// </summary>
        private int _IrIesniegtaAlgasGramatina;
        private int _IrIesniegtsIesniegumsAtbrNo20;
        private int _AutomatisksAlguNodAprekins;
        private int _RezidentaStatuss;

        /// <summary>
        /// Each property below follows the same pattern: the getter returns the backing field, and
        /// the setter overwrites it with no check, event or side effect, so setting a value twice
        /// keeps only the last one.
        /// </summary>
        public int AlgaID
        {
            get
            {
                return _AlgaID;
            }
            set
            {
                _AlgaID = value;
            }
        }

        public int AlgassarakstsID
        {
            get
            {
                return _AlgassarakstsID;
            }
            set
            {
                _AlgassarakstsID = value;
            }
        }

        public decimal Numurs
        {
            get
            {
                return _Numurs;
            }
            set
            {
                _Numurs = value;
            }
        }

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

        public decimal Faktdiena
        {
            get
            {
                return _Faktdiena;
            }
            set
            {
                _Faktdiena = value;
            }
        }

        public decimal Plandiena
        {
            get
            {
                return _Plandiena;
            }
            set
            {
                _Plandiena = value;
            }
        }

        public decimal Faktstunda
        {
            get
            {
                return _Faktstunda;
            }
            set
            {
                _Faktstunda = value;
            }
        }

        public decimal Planstunda
        {
            get
            {
                return _Planstunda;
            }
            set
            {
                _Planstunda = value;
            }
        }

        public decimal Faktalgasdiena
        {
            get
            {
                return _Faktalgasdiena;
            }
            set
            {
                _Faktalgasdiena = value;
            }
        }

        public decimal PlanAlgasdiena
        {
            get
            {
                return _PlanAlgasdiena;
            }
            set
            {
                _PlanAlgasdiena = value;
            }
        }

        public decimal Faktalgasstunda
        {
            get
            {
                return _Faktalgasstunda;
            }
            set
            {
                _Faktalgasstunda = value;
            }
        }

        public decimal Planalgasstunda
        {
            get
            {
                return _Planalgasstunda;
            }
            set
            {
                _Planalgasstunda = value;
            }
        }

        public decimal Piemaksa
        {
            get
            {
                return _Piemaksa;
            }
            set
            {
                _Piemaksa = value;
            }
        }

        public decimal PiemaksaNakts
        {
            get
            {
                return _PiemaksaNakts;
            }
            set
            {
                _PiemaksaNakts = value;
            }
        }

        public decimal PiemaksaVirsSt
        {
            get
            {
                return _PiemaksaVirsSt;
            }
            set
            {
                _PiemaksaVirsSt = value;
            }
        }

        public decimal Atvalin
        {
            get
            {
                return _Atvalin;
            }
            set
            {
                _Atvalin = value;
            }
        }

        public decimal Slimiba
        {
            get
            {
                return _Slimiba;
            }
            set
            {
                _Slimiba = value;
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

        public decimal Neapliekinval
        {
            get
            {
                return _Neapliekinval;
            }
            set
            {
                _Neapliekinval = value;
            }
        }

        public decimal Neapliekapg
        {
            get
            {
                return _Neapliekapg;
            }
            set
            {
                _Neapliekapg = value;
            }
        }

        public decimal Socnemlikme
        {
            get
            {
                return _Socnemlikme;
            }
            set
            {
                _Socnemlikme = value;
            }
        }

        public decimal Socdevlikme
        {
            get
            {
                return _Socdevlikme;
            }
            set
            {
                _Socdevlikme = value;
            }
        }

        public decimal Socnem
        {
            get
            {
                return _Socnem;
            }
            set
            {
                _Socnem = value;
            }
        }

        public decimal Socdev
        {
            get
            {
                return _Socdev;
            }
            set
            {
                _Socdev = value;
            }
        }

        /// <summary>
        /// IIN is stored apart from IINLikme, which is declared further down, so setting one leaves
        /// the other as it was.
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

        public decimal Atvilkumi
        {
            get
            {
                return _Atvilkumi;
            }
            set
            {
                _Atvilkumi = value;
            }
        }

        public decimal Avanss
        {
            get
            {
                return _Avanss;
            }
            set
            {
                _Avanss = value;
            }
        }

        public decimal NeapliekIen
        {
            get
            {
                return _NeapliekIen;
            }
            set
            {
                _NeapliekIen = value;
            }
        }

        public decimal IINLikme
        {
            get
            {
                return _IINLikme;
            }
            set
            {
                _IINLikme = value;
            }
        }

        public decimal Neapliekpolrep
        {
            get
            {
                return _Neapliekpolrep;
            }
            set
            {
                _Neapliekpolrep = value;
            }
        }

        public decimal Neaplieknacpretkd
        {
            get
            {
                return _Neaplieknacpretkd;
            }
            set
            {
                _Neaplieknacpretkd = value;
            }
        }

        public decimal Attaisnotieizdev
        {
            get
            {
                return _Attaisnotieizdev;
            }
            set
            {
                _Attaisnotieizdev = value;
            }
        }

        public decimal Iempensijuf
        {
            get
            {
                return _Iempensijuf;
            }
            set
            {
                _Iempensijuf = value;
            }
        }

        public decimal Neapliekiempensijuf
        {
            get
            {
                return _Neapliekiempensijuf;
            }
            set
            {
                _Neapliekiempensijuf = value;
            }
        }

        public decimal Citiienakumi
        {
            get
            {
                return _Citiienakumi;
            }
            set
            {
                _Citiienakumi = value;
            }
        }

        /// <summary>
        /// The getter hands back the raw int unchanged, so a stored 2 or -1 reaches callers exactly
        /// as it was set, with no conversion to a true or false value.
        /// </summary>
        public int IrIesniegtaAlgasGramatina
        {
            get
            {
                return _IrIesniegtaAlgasGramatina;
            }
            set
            {
                _IrIesniegtaAlgasGramatina = value;
            }
        }

        public int IrIesniegtsIesniegumsAtbrNo20
        {
            get
            {
                return _IrIesniegtsIesniegumsAtbrNo20;
            }
            set
            {
                _IrIesniegtsIesniegumsAtbrNo20 = value;
            }
        }

        public int AutomatisksAlguNodAprekins
        {
            get
            {
                return _AutomatisksAlguNodAprekins;
            }
            set
            {
                _AutomatisksAlguNodAprekins = value;
            }
        }

        public int RezidentaStatuss
        {
            get
            {
                return _RezidentaStatuss;
            }
            set
            {
                _RezidentaStatuss = value;
            }
        }

        /// <summary>
        /// The parameters are positional, and most of them share the decimal type, so passing two
        /// in swapped order, for example Socnem_ and Socdev_, compiles and silently stores each
        /// value in the other's field. Named arguments at the call site guard against this.
        /// </summary>
        public Alga(
            int AlgaID_,
            int AlgassarakstsID_,
            decimal Numurs_,
            int PersonalID_,
            decimal Faktdiena_,
            decimal Plandiena_,
            decimal Faktstunda_,
            decimal Planstunda_,
            decimal Faktalgasdiena_,
            decimal PlanAlgasdiena_,
            decimal Faktalgasstunda_,
            decimal Planalgasstunda_,
            decimal Piemaksa_,
            decimal PiemaksaNakts_,
            decimal PiemaksaVirsSt_,
            decimal Atvalin_,
            decimal Slimiba_,
            decimal Neapliekmin_,
            decimal Neapliekinval_,
            decimal Neapliekapg_,
            decimal Socnemlikme_,
            decimal Socdevlikme_,
            decimal Socnem_,
            decimal Socdev_,
            decimal IIN_,
            decimal Atvilkumi_,
            decimal Avanss_,
            decimal NeapliekIen_,
            decimal IINLikme_,
            decimal Neapliekpolrep_,
            decimal Neaplieknacpretkd_,
            decimal Attaisnotieizdev_,
            decimal Iempensijuf_,
            decimal Neapliekiempensijuf_,
            decimal Citiienakumi_,
            int IrIesniegtaAlgasGramatina_,
            int IrIesniegtsIesniegumsAtbrNo20_,
            int AutomatisksAlguNodAprekins_,
            int RezidentaStatuss_
        )
        {
            // Assignment goes through the public setters rather than straight to the fields, so
            // any logic later added to a setter also runs during construction.
            AlgaID = AlgaID_;
            AlgassarakstsID = AlgassarakstsID_;
            Numurs = Numurs_;
            PersonalID = PersonalID_;
            Faktdiena = Faktdiena_;
            Plandiena = Plandiena_;
            Faktstunda = Faktstunda_;
            Planstunda = Planstunda_;
            Faktalgasdiena = Faktalgasdiena_;
            PlanAlgasdiena = PlanAlgasdiena_;
            Faktalgasstunda = Faktalgasstunda_;
            Planalgasstunda = Planalgasstunda_;
            Piemaksa = Piemaksa_;
            PiemaksaNakts = PiemaksaNakts_;
            PiemaksaVirsSt = PiemaksaVirsSt_;
            Atvalin = Atvalin_;
            Slimiba = Slimiba_;
            Neapliekmin = Neapliekmin_;
            Neapliekinval = Neapliekinval_;
            Neapliekapg = Neapliekapg_;
            Socnemlikme = Socnemlikme_;
            Socdevlikme = Socdevlikme_;
            Socnem = Socnem_;
            Socdev = Socdev_;
            IIN = IIN_;
            Atvilkumi = Atvilkumi_;
            Avanss = Avanss_;
            NeapliekIen = NeapliekIen_;
            IINLikme = IINLikme_;
            Neapliekpolrep = Neapliekpolrep_;
            Neaplieknacpretkd = Neaplieknacpretkd_;
            Attaisnotieizdev = Attaisnotieizdev_;
            Iempensijuf = Iempensijuf_;
            Neapliekiempensijuf = Neapliekiempensijuf_;
            Citiienakumi = Citiienakumi_;
            // The four int flag values come after all the decimals, in the same order as their
            // field declarations.
            IrIesniegtaAlgasGramatina = IrIesniegtaAlgasGramatina_;
            IrIesniegtsIesniegumsAtbrNo20 = IrIesniegtsIesniegumsAtbrNo20_;
            AutomatisksAlguNodAprekins = AutomatisksAlguNodAprekins_;
            // After this last assignment every field has been set from a parameter, so a field
            // holds its type's default of zero only if zero was passed.
            RezidentaStatuss = RezidentaStatuss_;
        }

	}
}
