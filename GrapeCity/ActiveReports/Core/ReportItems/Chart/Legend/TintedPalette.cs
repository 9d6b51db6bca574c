/*
 * Palette that maps an index to one of its color options and tints that color with one of five
 * tint values, moving to the next tint after each full pass over the options. Construction keeps
 * only non-null entries whose type is the enum's default value, using a fixed resource color for
 * an entry without a color. Solid colors are tinted directly, gradients stop by stop and patterns
 * through their background color. Other color kinds, an empty palette or an option that converts
 * to null yield the static default color.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    internal class TintedPalette : IPaletteColorProvider
    {
        #region FIELDS

        private static readonly ISolidColor DefaultColor = new ChartColor( ResourceStrings.LookupString( "", 59352 ) );
        private static readonly List<double> Tints = new List<double>()
        {
            EmbeddedArrays.GetDouble( 0 ),
            EmbeddedArrays.GetDouble( 62 ),
            EmbeddedArrays.GetDouble( 27 ),
            EmbeddedArrays.GetDouble( 63 ),
            EmbeddedArrays.GetDouble( 39 )
        };

        private List<IColorOption> colorOptions;
        #endregion
        #region CONSTRUCTORS

        public TintedPalette( List<PaletteColor> options )
        {
            _colorOptions = CollectColorOptions( options );
        }
        #endregion
        #region METHODS

        private List<IColorOption> CollectColorOptions( List<PaletteColor> options )
        {
            List<IColorOption> result = new List<IColorOption>();

            // options must not be null; entries of any non-default type are dropped, so the option
            // count used for indexing counts only kept entries.
            foreach ( PaletteColor option in options )
            {
                if ( option != null )
                {
                    if ( option.type == default )
                    {
                        if ( option.color == null )
                        {
                            ArrayExtensions.Append<IColorOption>( result, new IColorOption[] { new ColorValue2( new System.Nullable<System.Text.Json.JsonElement>(), new System.Nullable<bool>(), ResourceStrings.LookupString( "", 60687 ) ) } );
                        }
                        else
                        {
                            ArrayExtensions.Append<IColorOption>( result, new IColorOption[] { option.color } );
                        }
                    }
                }
            }
            return result;
        }

        private IColor ApplyTint( IColor color, double index )
        {
            // Dispatches on the runtime color class; a pattern's background goes back through this
            // method, so a pattern over a gradient is tinted too.
            if ( color is ChartColor )
            {
                return TintSolid( ( ( ChartColor ) color ).color, index );
            }

            if ( color is LinearGradient )
            {
                return TintLinear( color as LinearGradient, index );
            }

            if ( color is RadialGradient )
            {
                return TintRadial( color as RadialGradient, index );
            }

            if ( color is PatternFill )
            {
                return TintPattern( color as PatternFill, index );
            }

            return DefaultColor;
        }

        private IPatternColor TintPattern( IPatternColor pattern, double index )
        {
            return new PatternFill( ApplyTint( pattern.backgroundColor, index ), pattern.pattern );
        }

        private ISolidColor TintSolid( string color, double index )
        {
            ChartColor baseColor = new ChartColor( color );
            // The option count is never zero here because _colorWithIndex returns early for an
            // empty palette. Example with 3 options and index 7: floor(7/3) = 2 and 2 % 5 = 2, so
            // the third tint is used, while _colorWithIndex picked option 7 % 3 = 1; index 16
            // gives floor(16/3) = 5 and 5 % 5 = 0, back to the first tint.
            double tint = ArrayExtensions.Get<double>( Tints, MathHelper.floor( new System.Nullable<double>( index / _colorOptions.Count ) ) % Tints.Count );
            return ColorBuilder._buildColorByTint( baseColor, tint ) as ISolidColor;
        }

        private ILinearGradient TintLinear( ILinearGradient gradient, double index )
        {
            List<IGradientStop> stops = new List<IGradientStop>();

            // Every stop gets the same index and so the same tint, and keeps its position; the
            // clone carries the new stops.
            foreach ( IGradientStop stop in gradient.colorStops )
            {
                ArrayExtensions.Append<IGradientStop>( stops, new IGradientStop[] { new ColorStop2( TintSolid( stop.color, index ).color, stop.stop ) } );
            }
            return LinearGradient._cloneWithColorStops( gradient as LinearGradient, stops );
        }

        private IRadialGradient TintRadial( IRadialGradient gradient, double index )
        {
            List<IGradientStop> stops = new List<IGradientStop>();

            foreach ( IGradientStop stop in gradient.colorStops )
            {
                ArrayExtensions.Append<IGradientStop>( stops, new IGradientStop[] { new ColorStop2( TintSolid( stop.color, index ).color, stop.stop ) } );
            }
            // Center, radius, focus and focus radius are copied from the source gradient; only the
            // stop colors change.
            return new RadialGradient( gradient.center, gradient.radius, gradient.focus, gradient.focusRadius, stops );
        }
        #endregion
        #region INTERFACE METHODS
        #region IColorProvider_4

        public List<IColorOption> _colorOptions
        {
            get
            {
                return colorOptions;
            }
            private set
            {
                colorOptions = value;
            }
        }

        public IColor _defaultColor()
        {
            return _colorWithIndex( EmbeddedArrays.GetDouble( 0 ) );
        }

        public IColor _colorWithIndex( double index )
        {
            if ( _colorOptions == null || _colorOptions.Count == 0 )
            {
                return DefaultColor;
            }

            IColor color = ChartStyleConverter._colorFromOption( ArrayExtensions.Get<IColorOption>( _colorOptions, index % _colorOptions.Count ) );
            if ( color == null )
            {
                return DefaultColor;
            }

            return ApplyTint( color, index );
        }
        #endregion
        #endregion
    }
}
