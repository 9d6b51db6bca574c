using System;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.ActiveReports.Extensibility.Rendering;
using GrapeCity.ActiveReports.Rendering.Text;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class TextFormatter
    {
        /// <summary>
        /// Gets the formatted text (value as string) considering different formatting scenarios.
        /// </summary>
        /// <param name="value">The value to be formatted.</param>
        /// <param name="formatMask">The format mask to be applied to value.</param>
        public static string GetFormattedText(object value, string formatMask, IChart chart)
        {
            //19972 : when null data is selected, then chart was not plotted.
            if (value is double && Double.IsNaN((double)value))
            {
                return String.Empty;
            }
            // check whether the user has specified the Format
            else if (String.IsNullOrEmpty(formatMask))
            {
                return value?.ToString() ?? String.Empty;
            }
            try
            {
                return TextFormatter.ApplyFormat(value, formatMask, chart);
            }
            catch (InvalidCastException) { }
            catch (FormatException) { }
            // in case of a cast or format error return the value as string
            return value.ToString();
        }

        static string ApplyFormat(object value, string formatMask, IChart chart)
        {
            // Null and DBNull format as empty, and expression errors show the localized error text
            // or empty.
            if (value == null || value is DBNull)
                return String.Empty;
            else if (value is VariantError)
            {
                var text = ((ILocalizedTextService)chart.GetService(typeof(ILocalizedTextService)))?.GetLocalizedText("ExpressionEvaluationErrorMessage");
                return text ?? "";
            }

            var formatService = (ITextLayoutService)chart.GetService(typeof(ITextLayoutService));
            // If there is no layout service, the unformatted string is returned.
            formatService = formatService?.GetTextLayoutService(chart);
            if (formatService == null)
                return value.ToString();
            return formatService.Format(value, formatMask);
        }
    }
}
