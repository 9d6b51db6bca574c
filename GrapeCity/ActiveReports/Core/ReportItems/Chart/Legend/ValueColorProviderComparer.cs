/*
 * Compares two value color providers by their merged value-color entry lists through the shared
 * palette item option array comparer; one static instance serves all callers.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ValueColorProviderComparer : IEquatable<IValueColorProvider>
    {
        #region STATIC FIELDS

        public static readonly ValueColorProviderComparer _valueColorProviderEqualityComparer = new ValueColorProviderComparer();
        #endregion
        #region CONSTRUCTOR

        public ValueColorProviderComparer()
        {
        }
        #endregion
        #region IEqualsWithComparer<T>

        public bool _equalsWith( IValueColorProvider a, IValueColorProvider b )
        {
            // Null and same-instance checks return fixed table results first, so
            // _colorWithValueOptions is read only when both providers are non-null and distinct.
            if ( a == null && b == null )
            {
                return EmbeddedArrays.GetInt( 1 ) != 0;
            }

            if ( a == null || b == null )
            {
                return EmbeddedArrays.GetInt( 0 ) != 0;
            }

            if ( ( object ) a == ( object ) b )
            {
                return EmbeddedArrays.GetInt( 1 ) != 0;
            }

            return PaletteItemOptionEqualityComparer._paletteItemOptionArrayEqualityComparer._equalsWith( a._colorWithValueOptions, b._colorWithValueOptions );
        }
        #endregion
    }
}
