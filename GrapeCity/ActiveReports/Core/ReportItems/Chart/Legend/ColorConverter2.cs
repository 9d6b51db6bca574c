namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    internal class ColorConverter2
    {
        /// <summary>
        /// Определяет является ли цвет transparent.
        /// </summary>
        /// <param name="colorCss">Цвет.</param>
        /// <returns><c>true</c> - Если цвет является transparent, иначе - <c>false</c>.</returns>
        public static bool _isStringColorTransparent(string colorCss)
        {
            if (colorCss == null)
            {
                return true;
            }

            string text = HashHelper._toNonNullString(colorCss, "");

            bool result = false;
            result = result || text == "";
            result = result || text == "transparent";
            result = result || StringUtil.toLowerCase(text) == "transparent";
            result = result || StringUtil.toLowerCase(text) == "#00000000";
            result = result || StringUtil.toLowerCase(text) == "#ffffff00";

            return result;
        }

        /// <summary>
        /// Converts a native color into a rgba color.
        /// </summary>
        /// <param name="color">A native color or an hsla color.</param>
        /// <returns>An rgba color.</returns>
        public static IRgbColor ToRgba(IColorBase color)
        {
            if (color as IRgbColor != null)
            {
                return color as IRgbColor;
            }

            if (color as IHslColor != null)
            {
                return _toRgbaFromHsla(color as IHslColor);
            }

            throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.NotSupportedException, new object[] { color });
        }

        /// <summary>
        /// Converts a native color into an hsla color.
        /// </summary>
        /// <param name="color">A native color or a rgba color.</param>
        /// <returns>An hsla color.</returns>
        public static IHslColor ToHsla(IColorBase color)
        {
            if (color as IHslColor != null)
            {
                return color as IHslColor;
            }

            if (color as IRgbColor != null)
            {
                return _toHslaFromRgba(color as IRgbColor);
            }

            throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.NotSupportedException, new object[] { color });
        }

        /// <summary>
        /// Converts a rgba color into an hsla color.
        /// </summary>
        /// <param name="color">A rgba color.</param>
        /// <returns>An hsla color.</returns>
        public static IHslColor _toHslaFromRgba(IRgbColor color)
        {
            double red = color.Red / 255;
            double green = color._green / 255;
            double blue = color.Blue / 255;

            double max = MathHelper.max(red, green, blue);
            double min = MathHelper.min(red, green, blue);

            double hue = 0;
            double saturation = 0;
            double lightness = (max + min) / 2;
            double delta;
            if (max == min)
            {
                hue = saturation = 0;
            }
            else
            {
                delta = max - min;
                saturation = lightness > 0.5 ? delta / (2 - max - min) : delta / (max + min);

                if (max == red)
                {
                    hue = (green - blue) / delta + (green < blue ? 6 : 0);
                }
                else if (max == green)
                {
                    hue = (blue - red) / delta + 2;
                }
                else if (max == blue)
                {
                    hue = (red - green) / delta + 4;
                }

                hue /= 6;
            }

            return new HslaColor(hue * 360, saturation, lightness, color._alpha);
        }

        /// <summary>
        /// Converts a hsla color into a rgba color.
        /// </summary>
        /// <param name="color">A hsla color.</param>
        /// <returns>A rgba color.</returns>
        public static IRgbColor _toRgbaFromHsla(IHslColor color)
        {
            List<double> rgb = HslToRgb(color.Hue / 360, color._saturation, color._lightness);
            return new CssColor(rgb[0], rgb[1], rgb[2], color._alpha);
        }

        /// <summary>
        /// Tints a <see cref="IColorBase"/> towards a color.<para>This function only makes sense if the adjustment tends to a limit of 100% or 0% adjustment.</para>
        /// </summary>
        /// <param name="color">A rgba color or an hsla color.</param>
        /// <param name="adjustment">% of tint.From -1 to 1.Where a value of 1 is 100% tint towards or in other words, white, and a value of - 1 is 100 % tint towards black.</param>
        /// <returns>A tinted rgba color, or an tinted hsla color.</returns>
        public static IColorBase Tint(IColorBase color, double adjustment)
        {
            if (color as IRgbColor != null)
            {
                return _toRgbaFromHsla(_tintHslaNativeColor(_toHslaFromRgba(color as IRgbColor), adjustment));
            }

            if (color as IHslColor != null)
            {
                return _tintHslaNativeColor(color as IHslColor, adjustment);
            }

            throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.NotSupportedException, new object[] { color });
        }

        /// <summary>
        /// Tints a hsla color towards to (lightness: 100%) or (lightness: 0).
        /// </summary>
        /// <param name="color">An hsla color.</param>
        /// <param name="adjustment">% of tint. From -1 to 1. Where a value of 1 is 100% tint towards or in other words,
        /// white, and a value of -1 is 100% tint towards black.</param>
        /// <returns>A native color.</returns>
        public static IHslColor _tintHslaNativeColor(IHslColor color, double adjustment)
        {
            double lightness = adjustment >= 0
                ? color._lightness + (1 - color._lightness) * adjustment
                : color._lightness * (1 + adjustment);
            return new HslaColor(color.Hue, color._saturation, lightness, color._alpha);
        }

        /// <summary>
        /// Converts an hsl color value to rgb.
        /// </summary>
        /// <param name="hue">The hue to convert. Number between 0 and 1.</param>
        /// <param name="saturation">The saturation to convert. Number between 0 and 1.</param>
        /// <param name="lightness">The lightness to convert. Number between 0 and 1.</param>
        /// <returns>An array whose values are rgb dimensions.</returns>
        private static List<double> HslToRgb(double hue, double saturation, double lightness)
        {
            if (hue < 0 || hue > 1 || saturation < 0 || saturation > 1 || lightness < 0 || lightness > 1)
            {
                throw new ChartErrorException(GrapeCity.DataVisualization.Chart.ErrorCode.StdArgumentOutOfBounds, new object[] { hue, saturation, lightness });
            }

            if (saturation == 0)
            {
                double gray = lightness;
                return new List<double>()
                {
                    MathHelper.round(gray * 255),
                    MathHelper.round(gray * 255),
                    MathHelper.round(gray * 255)
                };
            }

            double q = lightness < 0.5
                ? lightness * (1 + saturation)
                : lightness + saturation - (lightness * saturation);
            double p = 2 * lightness - q;
            double red = HueToRgb(p, q, hue + 1.0 / 3);
            double green = HueToRgb(p, q, hue);
            double blue = HueToRgb(p, q, hue - 1.0 / 3);

            return new List<double>() { MathHelper.round(red * 255), MathHelper.round(green * 255), MathHelper.round(blue * 255) };
        }

        /// <summary>
        /// Converts a hue position into a color component.
        /// </summary>
        /// <param name="p">Value p.</param>
        /// <param name="q">Value q.</param>
        /// <param name="t">Value t.</param>
        /// <returns>Color component between 0 and 1.</returns>
        private static double HueToRgb(double p, double q, double t)
        {
            if (t < 0)
            {
                t += 1;
            }

            if (t > 1)
            {
                t -= 1;
            }

            if (t < 1.0 / 6)
            {
                return p + (q - p) * 6 * t;
            }

            if (t < 1.0 / 2)
            {
                return q;
            }

            if (t < 2.0 / 3)
            {
                return p + (q - p) * (2.0 / 3 - t) * 6;
            }

            return p;
        }
    }
}
