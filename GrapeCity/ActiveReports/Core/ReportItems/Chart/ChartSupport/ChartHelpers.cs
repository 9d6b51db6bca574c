/*
 * Static helpers for the chart pipeline. They build field and encoding names from fixed patterns
 * and convert strings to enums and objects to doubles, swallowing any exception. They also wrap
 * numbers and colors as chart option objects and map the page report DataElementOutput enum onto
 * the rendering one. The methods share no state.
 */
using System;
using System.Globalization;
using System.Text.Json;
using DrawingColor = System.Drawing.Color;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.Rendering.Tools;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal static class ChartHelpers
    {
        public const string StubLegendItemName = "StubLegendValueHidden";
        public const float TwipsPerPx = 15f;
        public const string GroupValuesDelimeter = " - ";
        public const string GroupNamesDelimeter = "";

        private const string DetailsPrefix = "Details_{0}";
        private const string XPrefix = "X_{0}";
        private const string CategoryPrefix = "Category_{0}";
        private const string CategoryLabelPrefix = "CategoryLabel_{0}";
        private const string LabelPrefix = "Label_{0}";
        private const string ToolTipPrefix = "ToolTip_{0}";

        public static string GetCategoryFieldName(string fieldName)
        {
            return string.Format(CategoryPrefix, fieldName);
        }

        public static string GetCategoryLabelName(string fieldName)
        {
            return string.Format(CategoryLabelPrefix, fieldName);
        }

        public static string GetDetailFieldName(string fieldName)
        {
            return string.Format(DetailsPrefix, fieldName);
        }

        public static string GetXFieldEncodingName(string fieldName)
        {
            return string.Format(XPrefix, fieldName);
        }

        /// <summary>
        /// The name comes from the hash code of the tooltip's expression, so tooltips whose
        /// expressions hash alike share one encoding name; a hash of 42 gives "ToolTip_42".
        /// </summary>
        public static string GetToolTipEncodingName(Definition.DataToolTip toolTip)
        {
            string hashcode = toolTip.Value.Expression.GetHashCode().ToString();
            return string.Format(ToolTipPrefix, hashcode);
        }

        /// <summary>
        /// Uses the same scheme as tooltips: "Label_" followed by the expression's hash code.
        /// </summary>
        public static string GetLabelEncodingName(Definition.DataLabel label)
        {
            string hashcode = label.Value.Expression.GetHashCode().ToString();
            return string.Format(LabelPrefix, hashcode);
        }

        /// <summary>
        /// Unlike the other name builders, this one puts no separator in the name, so field "Year"
        /// becomes "categoryYear".
        /// </summary>
        public static string GetUnpivotName(string fieldName)
        {
            return "category" + fieldName;
        }

        /// <summary>
        /// Matching ignores case, so "bar" parses as Bar. Any failure, including a null or unknown
        /// name, yields default(T), which for an enum is its zero value.
        /// </summary>
        public static T ParseEnum<T>(this string value)
        {
            try
            {
                return (T)Enum.Parse(typeof(T), value, true);
            }
            catch
            {
            }
            return default(T);
        }

        public static double ConvertToDouble(this object value)
        {
            double num = Double.NaN;
            if (value == null || (value as string) == string.Empty)
                return num;
            try
            {
                num = Convert.ToDouble(value, CultureInfo.InvariantCulture);
            }
            catch
            {
            }
            return num;
        }

        public static double? ConvertToNullableDouble(this object value)
        {
            double num = Double.NaN;
            // Null and the empty string give null rather than NaN. An unconvertible value such as
            // "abc" still returns a non-null NaN, because num keeps its starting value when the
            // conversion throws.
            if (value == null || (value as string) == string.Empty)
                return default(double?);
            try
            {
                num = Convert.ToDouble(value, CultureInfo.InvariantCulture);
            }
            catch
            {
            }
            return new double?(num);
        }

        public static ValueOption CreateValueOption(this double value, ValueOptionType type)
        {
            // The option carries only type and value; both constructor arguments are null.
            return new FieldLike(default(JsonElement?), default(bool?))
            {
                type = type,
                value = value
            };
        }

        /// <summary>
        /// Red, green and blue are written as 0–255 integers and alpha as a 0–1 fraction, so opaque
        /// red becomes "rgba(255,0,0,1)".
        /// </summary>
        public static ChartOption CreateColorOption(this string value)
        {
            DrawingColor color = value.ToColor();

            return new ColorOption(default(JsonElement?), default(bool?), null)
            {
                color = $"rgba({color.R},{color.G},{color.B},{(color.A / 255d).ToString(CultureInfo.InvariantCulture)})"
            };
        }

        public static DataElementOutput ConvertDataElementOutput(PageReportModel.DataElementOutput docDataElemOutput)
        {
            // Any value not listed falls back to Output.
            switch (docDataElemOutput)
            {
                case PageReportModel.DataElementOutput.Output:
                    return GrapeCity.ActiveReports.Extensibility.Rendering.Components.DataElementOutput.Output;
                case PageReportModel.DataElementOutput.NoOutput:
                    return GrapeCity.ActiveReports.Extensibility.Rendering.Components.DataElementOutput.NoOutput;
                case PageReportModel.DataElementOutput.ContentsOnly:
                    return GrapeCity.ActiveReports.Extensibility.Rendering.Components.DataElementOutput.ContentsOnly;
                default:
                    return GrapeCity.ActiveReports.Extensibility.Rendering.Components.DataElementOutput.Output;
            }
        }
    }

}
