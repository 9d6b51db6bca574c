/*
 * Compares two palette color providers by the color option lists they expose, using the shared
 * color option array comparer; one shared instance serves all callers.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PaletteColorProviderComparer : IEquatable<IPaletteColorProvider>
    {
        #region STATIC FIELDS

        public static readonly PaletteColorProviderComparer _paletteColorProviderEqualityComparer = new PaletteColorProviderComparer();
        #endregion
        #region CONSTRUCTOR

        public PaletteColorProviderComparer()
        {
        }
        #endregion
        #region IEqualsWithComparer<T>

        public bool _equalsWith( IPaletteColorProvider a, IPaletteColorProvider b )
        {
            // Both-null, one-null and same-instance cases return fixed table results before the
            // lists are read, so _colorOptions is never read on a null provider.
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

            return ColorOptionComparer._colorOptionArrayEqualityComparer._equalsWith( a._colorOptions, b._colorOptions );
        }
        #endregion
    }
}
