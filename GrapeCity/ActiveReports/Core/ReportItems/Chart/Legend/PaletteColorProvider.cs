/*
 * Walks a palette by index. Each Next call returns the palette color at the current index; when
 * advance is true it also moves the index on by a step read from the shared table, so passing
 * false peeks without moving.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PaletteColorProvider : IColorIterator
    {
        #region FIELDS

        private readonly IPaletteColorProvider palette;
        private double index;
        #endregion
        #region CONSTRUCTORS

        public PaletteColorProvider( IPaletteColorProvider provider )
        {
            palette = provider;
            index = EmbeddedArrays.GetDouble( 0 );
        }
        #endregion
        #region INTERFACE METHODS
        #region IColorProvider

        public IColor Next( bool advance )
        {
            double current = index;
            if ( advance )
            {
                index += EmbeddedArrays.GetDouble( 1 );
            }
            return palette._colorWithIndex( current );
        }
        #endregion
        #region IEqualsWithComparer<IColorProvider_PaletteColorProvider>

        /// <summary>
        /// Same-instance and non-palette-provider cases return fixed table results; two palette
        /// providers are compared only by their palettes, never by their current indexes.
        /// </summary>
        public bool _equalsWith( IColorIterator other )
        {
            if ( ( object ) other == ( object ) this )
            {
                return EmbeddedArrays.GetInt( 1 ) != 0;
            }

            if ( other is PaletteColorProvider )
            {
                return PaletteColorProviderComparer._paletteColorProviderEqualityComparer._equalsWith( palette, ( ( PaletteColorProvider ) other ).palette );
            }

            return EmbeddedArrays.GetInt( 0 ) != 0;
        }
        #endregion
        #endregion
    }
}
