/*
 * Static helpers that derive chart fill styles and CSS strings from IColor values: solid colors,
 * linear and radial gradients, and patterns. Each transform parses CSS color strings into native
 * colors through ColorParser, adjusts lightness, tint or alpha, and writes the result back as CSS,
 * repeating that parse, adjust and serialize path once per gradient stop. Gradient results are
 * built from new stop lists. Unknown IColor kinds raise CHART_006 in the transform methods, while
 * _toCssString returns null for kinds it cannot express.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System;
    using System.Collections.Generic;
    using GrapeCity.DataVisualization.Chart;

    internal class ColorBuilder
    {
        /// <summary>
        /// Reports whether a fill draws nothing: null counts as transparent, a solid color defers
        /// to the string check on its CSS value, and gradients and patterns are treated as never
        /// transparent; any other IColor kind throws CHART_006.
        /// </summary>
        static public bool _isTransparent(IColor fillStyle)
        {
            if (fillStyle == null)
            {
                return true;
            }

            if (fillStyle is ISolidColor)
            {
                return ColorConverter2._isStringColorTransparent((fillStyle as ISolidColor)!.color);
            }

            if (fillStyle is ILinearGradient || fillStyle is IRadialGradient || fillStyle is IPatternColor)
            {
                return false;
            }
            throw new ChartException2(ErrorCode.CHART_006);
        }

        /// <summary>
        /// Turns one solid color into a two-stop linear gradient that keeps its hue, saturation and
        /// alpha but runs lightness from minLightness at stop 0 to maxLightness at stop 1; returns
        /// null when the CSS string cannot be parsed.
        /// </summary>
        static public ILinearGradient? _buildLinearGradientColorByLightnessRange(ISolidColor original, double minLightness, double maxLightness, Orientation orientation)
        {
            var cssColor = original.color;

            var color = ColorParser._buildNativeColorFromCss(cssColor);

            if (color is null)
            {
                return null;
            }

            var hsla = ColorConverter2.ToHsla(color);

            HslaColor startHsla;

            HslaColor endHsla;

            startHsla = new HslaColor(hsla.Hue, hsla._saturation, minLightness, hsla._alpha);

            endHsla = new HslaColor(hsla.Hue, hsla._saturation, maxLightness, hsla._alpha);

            var colorStops = new List<IGradientStop>
            {
                new ColorStop2(ColorConverter2._toRgbaFromHsla(startHsla)._toCss(), 0),
                new ColorStop2(ColorConverter2._toRgbaFromHsla(endHsla)._toCss(), 1)
            };

            // Horizontal maps to 0 degrees, and every other orientation value maps to 90.
            return LinearGradient._fromDegree(orientation == Orientation.Horizontal ? 0 : 90, colorStops);
        }

        /// <summary>
        /// Null input gives null, and so does a pattern, so callers must handle a missing result;
        /// an unparsable color or an unknown IColor kind throws CHART_006.
        /// </summary>
        static public IColor? _buildColorByTint(IColor? original, double tint)
        {
            if (original == null)
            {
                return null;
            }

            if (original is ISolidColor)
            {
                var color = ColorParser._buildNativeColorFromCss((original as ISolidColor)!.color);

                if (color is null)
                {
                    throw new ChartException2(ErrorCode.CHART_006, original);
                }

                // A solid color is tinted with the tint factor exactly as given.
                return new ChartColor(ColorConverter2.Tint(color, tint)._toCss());
            }

            else if (original is ILinearGradient) // linear gradient.
            {
                var gradientColor = original as ILinearGradient;

                var colorStops = new List<IGradientStop>();

                foreach (var colorStop in gradientColor!.colorStops)
                {
                    var color = ColorParser._buildNativeColorFromCss(colorStop.color);

                    if (color is null)
                    {
                        throw new ChartException2(ErrorCode.CHART_006, original);
                    }

                    // Gradient stops are tinted by the stop's own alpha times tint, unlike the
                    // solid case; for example a stop with alpha 0.5 and tint 0.4 is tinted by 0.2.
                    var newColor = ColorConverter2.Tint(color, color._alpha * tint);

                    ArrayExtensions.Append(colorStops, new ColorStop2(newColor._toCss(), colorStop.stop));
                }


                return LinearGradient._cloneWithColorStops(original as LinearGradient, colorStops);
            }

            else if (original is IRadialGradient) // radial gradient.
            {
                var gradientColor = original as IRadialGradient;

                var colorStops = new List<IGradientStop>();

                foreach (var colorStop in gradientColor!.colorStops)
                {
                    var color = ColorParser._buildNativeColorFromCss(colorStop.color);

                    if (color is not null)
                    {
                        var newColor = ColorConverter2.Tint(color, color._alpha * tint);

                        ArrayExtensions.Append(colorStops, new ColorStop2(newColor._toCss(), colorStop.stop));
                    }

                    else
                    {
                        throw new ChartException2(ErrorCode.CHART_006, original);
                    }
                }

                // The radial result keeps the original center, radius, focus and focus radius and
                // only swaps in the adjusted stops.
                return new RadialGradient(gradientColor.center, gradientColor.radius, gradientColor.focus, gradientColor.focusRadius, colorStops);
            }
            else if (original is IPatternColor)
            {
                return null;
            }
            throw new ChartException2(ErrorCode.CHART_006, original);
        }


        /// <summary>
        /// Scales transparency instead of tint, with the same null, pattern and CHART_006 rules as
        /// _buildColorByTint.
        /// </summary>
        static public IColor? _buildColorByAlpha(IColor? original, double alpha)
        {
            if (original == null)
            {
                return null;
            }

            if (original is ISolidColor)
            {
                var color = ColorParser._buildNativeColorFromCss((original as ISolidColor)!.color);

                if (color is null)
                {
                    throw new ChartException2(ErrorCode.CHART_006, original);
                }

                // Alpha is multiplied, not replaced: a color at alpha 0.8 with alpha 0.5 ends at
                // 0.4.
                color._alpha *= alpha;

                return new ChartColor(color!._toCss());
            }

            else if (original is ILinearGradient) // linear gradient.
            {
                var gradientColor = original as ILinearGradient;

                var colorStops = new List<IGradientStop>();

                foreach (var colorStop in gradientColor!.colorStops)
                {
                    var color = ColorParser._buildNativeColorFromCss(colorStop.color);

                    if (color is not null)
                    {
                        color!._alpha *= alpha;

                        ArrayExtensions.Append(colorStops, new ColorStop2(color!._toCss(), colorStop.stop));
                    }

                    else
                    {
                        throw new ChartException2(ErrorCode.CHART_006, original);
                    }
                }

                return LinearGradient._cloneWithColorStops(original as LinearGradient, colorStops);
            }

            else if (original is IRadialGradient) // radial gradient.
            {
                var gradientColor = original as IRadialGradient;

                var colorStops = new List<IGradientStop>();

                foreach (var colorStop in gradientColor!.colorStops)
                {
                    var color = ColorParser._buildNativeColorFromCss(colorStop.color);

                    if (color is not null)
                    {
                        color._alpha *= alpha;

                        ArrayExtensions.Append(colorStops, new ColorStop2(color!._toCss(), colorStop.stop));
                    }

                    else
                    {
                        throw new ChartException2(ErrorCode.CHART_006, original);
                    }
                }

                return new RadialGradient(gradientColor.center, gradientColor.radius, gradientColor.focus, gradientColor.focusRadius, colorStops);
            }
            else if (original is IPatternColor)
            {
                return null;
            }
            throw new ChartException2(ErrorCode.CHART_006, original);
        }

        /// <summary>
        /// Normalizes a CSS color string and optionally scales its alpha; returns null when the
        /// string cannot be parsed, so an invalid color never reaches the output.
        /// </summary>
        static public string? _toStringColor(string cssColorString, double? alpha = null)
        {
            var color = ColorParser._buildNativeColorFromCss(cssColorString);
            if (color is not null)
            {
                if (alpha is not null)
                {
                    // For example a color with alpha 1 and an alpha argument of 0.3 ends at alpha
                    // 0.3; the fallback of 1 would leave alpha unchanged.
                    color._alpha = color._alpha * HashHelper._toNonNullNumber(alpha, 1);
                }

                return color._toCss();
            }

            return null;
        }

        /// <summary>
        /// Serializes a fill into a CSS value: solid colors return their stored string unchanged,
        /// gradients are rebuilt as linear-gradient or radial-gradient text, and null, patterns and
        /// other kinds give null.
        /// </summary>
        static public string? _toCssString(IColor? fillStyle)
        {
            if (fillStyle is not null)
            {
                if (fillStyle is ISolidColor)
                {
                    return ((ISolidColor)fillStyle).color;
                }

                if (fillStyle is ILinearGradient)
                {
                    var nativeFillStyle = (ILinearGradient)fillStyle;

                    // Only gradients measured relative to the object's bounding box can be written
                    // as a CSS angle; any other units give null.
                    if (nativeFillStyle.gradientUnits != GradientUnits.ObjectBoundingBox)
                    {
                        return null;
                    }

                    const int digits = 3;

                    var degreeCssString = _buildColorStopsCssString(nativeFillStyle.colorStops);

                    // The angle is derived from the start and end points and then written with
                    // three decimals.
                    double degree = GradientPositions._position2degree(new List<double> { nativeFillStyle.StartX, nativeFillStyle.StartY, nativeFillStyle.EndX, nativeFillStyle.EndY });

                    return $"linear-gradient({NumberExtensions.toFixed(degree, digits)}deg, {degreeCssString})";
                }

                if (fillStyle is IRadialGradient)
                {
                    var nativeFillStyle = (IRadialGradient)fillStyle;

                    var centerCssString = _buildCenterCssString(nativeFillStyle.center);

                    var centerPercentOffsetCssString = _buildRadiusCssString(nativeFillStyle.center, nativeFillStyle.radius);

                    var degreeCssString = _buildColorStopsCssString(nativeFillStyle.colorStops);

                    // When no radius clause matched, the gradient falls back to a plain circle at
                    // the center.
                    if (centerPercentOffsetCssString == null)
                    {
                        return $"radial-gradient(circle at {centerCssString}, {degreeCssString})";
                    }
                    else
                    {
                        return $"radial-gradient(circle at {centerPercentOffsetCssString} at {centerCssString}, {degreeCssString})";
                    }
                }
            }

            return null;
        }

        /// <summary>
        /// Joins each stop as its color followed by its position in percent, with a comma between
        /// stops; stops at 0 and 1 get percentages 0 and 100, and an empty list gives an empty
        /// string.
        /// </summary>
        static private string _buildColorStopsCssString(List<IGradientStop> colorStops)
        {
            var cssString = "";

            var length = colorStops.Count;

            var stopCssString = "";

            for (var i = 0; i < length; i++)
            {
                var color = colorStops[i].color;

                cssString += color;

                stopCssString = NumberExtensions.toString(colorStops[i].stop * 100) + "%";

                if (i != length - 1)
                {
                    cssString += $" {stopCssString}, ";
                }

                else
                {
                    cssString += $" {stopCssString}";
                }
            }

            return cssString;
        }


        /// <summary>
        /// Tries to express the radius as a CSS extent by comparing it against four candidate
        /// distances derived from the center offsets, in a fixed order where the first match wins;
        /// returns null when none lies within 0.2.
        /// </summary>
        static private string? _buildRadiusCssString(IPoint2 point, double radius)
        {
            double offsetX = MathHelper.huy(point.x, 1 - point.x);

            double offsetY = MathHelper.huy(point.y, 1 - point.y);

            double radiusFromSide = MathHelper.huy(offsetX, offsetY);

            if (_isNumberEffective(radius, radiusFromSide))
            {
                return $"{offsetX * 100}% {offsetY * 100}%";
            }

            // Euclidean length of the two offsets; offsets 0.3 and 0.4 give 0.5.
            double radiusFromCorner = Math.Sqrt(offsetX * offsetX + offsetY * offsetY);

            if (_isNumberEffective(radius, radiusFromCorner))
            {
                return $"100% {offsetY * 100}%";
            }

            double radiusFromFarSide = MathHelper.huv(1 - offsetX, 1 - offsetY);

            if (_isNumberEffective(radius, radiusFromFarSide))
            {
                return $"{offsetX * 100}% 100%";
            }

            double radiusFromFarCorner = Math.Sqrt((1 - offsetX) * (1 - offsetX) + (1 - offsetY) * (1 - offsetY));

            if (_isNumberEffective(radius, radiusFromFarCorner))
            {
                return $"{(1 - offsetY) * 100}% {offsetX * 100}%";
            }

            return null;
        }

        /// <summary>
        /// Converts a center given as fractions into percentages, so 0.25 and 0.75 become 25% and
        /// 75%.
        /// </summary>
        static private string _buildCenterCssString(IPoint2 point)
        {
            var cssX = point.x * 100;

            var cssY = point.y * 100;

            // Because `at 50% 50%` can be omitted.
            if (cssX == 50 && cssY == 50)
            {
                return "";
            }

            var xCssString = NumberExtensions.toString(cssX) + "%";

            var yCssString = NumberExtensions.toString(cssY) + "%";

            return xCssString + " " + yCssString;
        }

        /// <summary>
        /// Treats two numbers as matching when they differ by less than 0.2; 0.5 and 0.65 match,
        /// while 0.5 and 0.75 do not.
        /// </summary>
        static private bool _isNumberEffective(double value1, double value2)
        {
            const double tinyDigit = 0.2;
            if (Math.Abs(value1 - value2) < tinyDigit)
            {
                return true;
            }
            return false;
        }
    }
}
