/*
 * Holds one row of identifiers, decimal amounts and rates, and an int code as a mutable object
 * that only stores what it is given. Its AlgaAutorligumuIzmaksuSarakstsID has the same name as the
 * identifier property of AlgaAutorligumuIzmaksuSaraksts, and its PersonalID matches the PersonalID
 * in the other classes here. The class keeps both as bare integers and resolves neither of them.
 * The single constructor takes all twelve values in field order and assigns them through the
 * properties.
 */
namespace Zalktis_C.Models.Zalktis
{
	public class AlgaAutorligumuIzmaksa
	{

		private int _AlgaAutorligumuIzmaksaID;
		private int _AlgaAutorligumuIzmaksuSarakstsID;
		private int _PersonalID;
		private decimal _Summa;
		/// <summary>
		/// Each field here is an independent store, and the class derives no value from any other.
		/// Changing Summa therefore leaves AprekVSAOI, AprekIIN and Izmaksa as they were until
		/// outside code sets them again.
		/// </summary>
		private decimal _AttaisnotoIzdevumuLikme;
		private decimal _NeapliekamieMinimumi;
		private decimal _VSAOILikme;
		private decimal _AprekVSAOI;
		private decimal _IINLikme;
		private decimal _AprekIIN;
		private decimal _Izmaksa;
        /// <summary>
        /// IINKods is a plain int with no enum or range check, so any integer, zero included, is
        /// accepted and returned unchanged.
        /// </summary>
        private int _IINKods;

        public int AlgaAutorligumuIzmaksaID
        {
            get
            {
                return _AlgaAutorligumuIzmaksaID;
            }
            set
            {
                _AlgaAutorligumuIzmaksaID = value;
            }
        }

        public int AlgaAutorligumuIzmaksuSarakstsID
        {
            get
            {
                return _AlgaAutorligumuIzmaksuSarakstsID;
            }
            set
            {
                _AlgaAutorligumuIzmaksuSarakstsID = value;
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

        public decimal AttaisnotoIzdevumuLikme
        {
            get
            {
                return _AttaisnotoIzdevumuLikme;
            }
            set
            {
                _AttaisnotoIzdevumuLikme = value;
            }
        }

        public decimal NeapliekamieMinimumi
        {
            get
            {
                return _NeapliekamieMinimumi;
            }
            set
            {
                _NeapliekamieMinimumi = value;
            }
        }

        public decimal VSAOILikme
        {
            get
            {
                return _VSAOILikme;
            }
            set
            {
                _VSAOILikme = value;
            }
        }

        public decimal AprekVSAOI
        {
            get
            {
                return _AprekVSAOI;
            }
            set
            {
                _AprekVSAOI = value;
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

        public decimal AprekIIN
        {
            get
            {
                return _AprekIIN;
            }
            set
            {
                _AprekIIN = value;
            }
        }

        public decimal Izmaksa
        {
            get
            {
                return _Izmaksa;
            }
            set
            {
                _Izmaksa = value;
            }
        }

        public int IINKods
        {
            get
            {
                return _IINKods;
            }
            set
            {
                _IINKods = value;
            }
        }

        /// <summary>
        /// Eight of the twelve parameters are decimals placed side by side, so a swapped pair
        /// compiles without warning and lands in the wrong properties. Named arguments make the
        /// mapping explicit.
        /// </summary>
        public AlgaAutorligumuIzmaksa(
            int AlgaAutorligumuIzmaksaID_,
            int AlgaAutorligumuIzmaksuSarakstsID_,
            int PersonalID_,
            decimal Summa_,
            decimal AttaisnotoIzdevumuLikme_,
            decimal NeapliekamieMinimumi_,
            decimal VSAOILikme_,
            decimal AprekVSAOI_,
            decimal IINLikme_,
            decimal AprekIIN_,
            decimal Izmaksa_,
            int IINKods_
        )
        {
            // Values pass through the setters in declaration order, and no assignment depends on
            // an earlier one, so reordering these lines changes nothing.
            AlgaAutorligumuIzmaksaID = AlgaAutorligumuIzmaksaID_;
            AlgaAutorligumuIzmaksuSarakstsID = AlgaAutorligumuIzmaksuSarakstsID_;
            PersonalID = PersonalID_;
            Summa = Summa_;
            AttaisnotoIzdevumuLikme = AttaisnotoIzdevumuLikme_;
            NeapliekamieMinimumi = NeapliekamieMinimumi_;
            VSAOILikme = VSAOILikme_;
            AprekVSAOI = AprekVSAOI_;
            IINLikme = IINLikme_;
            AprekIIN = AprekIIN_;
            Izmaksa = Izmaksa_;
            IINKods = IINKods_;
        }

	}
}
