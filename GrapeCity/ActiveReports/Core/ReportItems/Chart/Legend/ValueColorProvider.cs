/*
 * Looks up colors by chart value through palette entries that carry data. The constructor keeps
 * the non-null entries of the given list whose type matches a value from the shared table. It then
 * adds each entry of that type inherited from the origin provider, unless a kept entry has the
 * same type and data. Own entries therefore come first and win over inherited ones in the
 * first-match lookup.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    internal class ValueColorProvider : IValueColorProvider
    {
        #region FIELDS

        private List<PaletteColor> colorWithValueOptions;
        #endregion
        #region CONSTRUCTORS

        public ValueColorProvider( IValueColorProvider origin, List<PaletteColor> options )
        {
            _colorWithValueOptions = MergeOptions( origin, options );
        }
        #endregion
        #region METHODS

        private PaletteColor FindOption( ChartValue value, List<PaletteColor> options )
        {
            foreach ( PaletteColor option in options )
            {
                if ( ChartStyleConverter._isDataEqualsConfigData( value, option.data ) )
                {
                    return option;
                }
            }
            return null;
        }

        private List<PaletteColor> MergeOptions( IValueColorProvider origin, List<PaletteColor> options )
        {
            List<PaletteColor> merged = new List<PaletteColor>();

            // options must not be null; null entries are skipped here, so the merged list holds no
            // nulls.
            foreach ( PaletteColor option in options )
            {
                if ( option == null || ( int ) option.type != EmbeddedArrays.GetInt( 1 ) )
                {
                    continue;
                }

                ArrayExtensions.Append<PaletteColor>( merged, new PaletteColor[] { option } );
            }

            if ( origin != null )
            {
                foreach ( PaletteColor inherited in origin._colorWithValueOptions )
                {
                    ValueOptionMatcher matcher = new ValueOptionMatcher();
                    matcher.Option = inherited;

                    if ( ( int ) matcher.Option.type != EmbeddedArrays.GetInt( 1 ) )
                    {
                        continue;
                    }

                    // Duplicates are found with ValueOptionMatcher, which compares data with ==
                    // rather than the converter comparison FindOption uses; when two kept entries
                    // match one value, the earlier one wins.
                    if ( HashHelper._find<PaletteColor>( merged, new Matcher<PaletteColor>( matcher.Matches ) ) == null )
                    {
                        ArrayExtensions.Append<PaletteColor>( merged, new PaletteColor[] { matcher.Option } );
                    }
                }
            }

            return merged;
        }
        #endregion
        #region INTERFACE METHODS
        #region IColorWithValueProvider_1

        public List<PaletteColor> _colorWithValueOptions
        {
            get
            {
                return colorWithValueOptions;
            }
            private set
            {
                colorWithValueOptions = value;
            }
        }

        public IColor _colorWithValue( ChartValue value )
        {
            // A matching entry without a color gives a fixed resource color; no match gives null.
            PaletteColor option = FindOption( value, _colorWithValueOptions );
            if ( option != null )
            {
                if ( option.color == null )
                {
                    return new ChartColor( ResourceStrings.LookupString( "", 62224 ) );
                }

                return ChartStyleConverter._colorFromOption( option.color );
            }

            return null;
        }
        #endregion
        #endregion

        private sealed class ValueOptionMatcher
        {
            public PaletteColor Option;

            internal bool Matches( PaletteColor candidate )
            {
                // Entries of a different type never match; the same type matches only when the
                // data compare equal with ==.
                if ( candidate.type == Option.type )
                {
                    return candidate.data == Option.data;
                }
                return EmbeddedArrays.GetInt( 0 ) != 0;
            }
        }
    }
}
