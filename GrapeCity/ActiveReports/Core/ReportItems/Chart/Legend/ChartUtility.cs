/*
 * Holds shared constants and small helpers for chart legend code. It builds encoded field names
 * from fixed prefixes, converts values to enums and doubles while swallowing parse errors, and
 * creates value, colour and data-element-output options. Everything is static and stateless, so
 * calls can come in any order.
 */
using System;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Rendering.Tools;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class ChartUtility
    {
        public const string StubLegendItemName = "StubLegendValueHidden";

        /// <summary>
        /// At 1440 twips per inch and 96 pixels per inch, one pixel is 15 twips.
        /// </summary>
        public const float TwipsPerPx = 15f;

        public const string GroupValuesDelimeter = " - ";

        public const string GroupNamesDelimeter = "";

        private const string DetailsPrefix = "Details_{0}";

        private const string XPrefix = "X_{0}";

        private const string CategoryPrefix = "Category_{0}";

        private const string CategoryLabelPrefix = "CategoryLabel_{0}";

        private const string LabelPrefix = "Label_{0}";

        private const string ToolTipPrefix = "ToolTip_{0}";

        /// <summary>
        /// Each name is its prefix with the argument substituted, e.g.
        /// GetCategoryFieldName("Sales") gives "Category_Sales" and GetXFieldEncodingName("1")
        /// gives "X_1".
        /// </summary>
        public static string GetCategoryFieldName(string a) => string.Format(CategoryPrefix, a);

        public static string GetCategoryLabelName(string a) => string.Format(CategoryLabelPrefix, a);

        public static string GetDetailFieldName(string a) => string.Format(DetailsPrefix, a);

        public static string GetXFieldEncodingName(string a) => string.Format(XPrefix, a);

    /// <summary>
    /// The name depends only on the hash code of the value expression, so two tooltips whose
    /// expressions hash alike share one name; a hash of 123 gives "ToolTip_123". Labels follow the
    /// same scheme with "Label_".
    /// </summary>
    public static string GetToolTipEncodingName(DataToolTip a)
        {
            string separator = a.Value.Expression.GetHashCode().ToString();
            return string.Format(ToolTipPrefix, separator);
        }

        public static string GetLabelEncodingName(DataLabel a)
        {
            string separator = a.Value.Expression.GetHashCode().ToString();
            return string.Format(LabelPrefix, separator);
        }

    /// <summary>
    /// Plain concatenation with no separator: "Region" gives "categoryRegion".
    /// </summary>
    public static string GetUnpivotName(string a) => "category" + a;

        /// <summary>
        /// Parsing ignores case and, like Enum.Parse, accepts numeric text. Any failure, such as an
        /// unknown name or null, yields default(T), which is the zero value for an enum.
        /// </summary>
        public static T ParseEnum<T>(string a)
        {
            try
            {
                return (T)Enum.Parse(typeof(T), a, true);
            }
            catch
            {
// ignored
            }

            return default(T);
        }

        public static double ConvertToDouble(object a)
        {
            double result = double.NaN;
            if (a is null || a as string == string.Empty) return result;
            try
            {
                result = Convert.ToDouble(a, System.Globalization.CultureInfo.InvariantCulture);
            }
            catch
            {
// ignored
            }
            return result;
        }
        /// <summary>
        /// Unlike ConvertToDouble, null and empty string give null, while a value that fails to
        /// convert still gives NaN, so callers can tell missing input from unreadable input.
        /// </summary>
        public static double? ConvertToNullableDouble(object a)
        {
            double result = double.NaN;
            if (a is null || a as string == string.Empty) return null;
            try
            {
                result = Convert.ToDouble(a, System.Globalization.CultureInfo.InvariantCulture);
            }
            catch
            {
// ignored
            }
            return result;
        }

        /// <summary>
        /// The ValueOption2 is built with null constructor arguments, and only its Type and value
        /// are set.
        /// </summary>
        public static ValueOption CreateValueOption(double a, GrapeCity.DataVisualization.Options.ValueOptionType b) => new ValueOption2(null, null)
        {
            Type = b,
            value = a
        };

        public static IColorOption CreateColorOption(string a)
        {
            // The colour is written as rgba with alpha as a 0-1 fraction, for example
            // "rgba(255,0,0,1)" for opaque red.
            var color = a.ToColor();
            // Alpha is scaled from 0-255 and printed with the invariant culture, so the decimal
            // point is a dot; e.g. A = 51 gives 0.2.
            return new ColorValue2(null, null, null)
            {
                color = $"rgba({color.R},{color.G},{color.B},{(color.A / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture)})"
            };
        }

        /// <summary>
        /// Maps the three known members by name; any other value falls back to Output.
        /// </summary>
        public static Extensibility.Rendering.Components.DataElementOutput
            ConvertDataElementOutput(PageReportModel.DataElementOutput a)
        {
                switch (a)
            {
                    case PageReportModel.DataElementOutput.ContentsOnly:
                return Extensibility.Rendering.Components.DataElementOutput.ContentsOnly;
                    case PageReportModel.DataElementOutput.NoOutput:
                return Extensibility.Rendering.Components.DataElementOutput.NoOutput;
                    case PageReportModel.DataElementOutput.Output:
                return Extensibility.Rendering.Components.DataElementOutput.Output;
            }

            return Extensibility.Rendering.Components.DataElementOutput.Output;
        }
        }
}
