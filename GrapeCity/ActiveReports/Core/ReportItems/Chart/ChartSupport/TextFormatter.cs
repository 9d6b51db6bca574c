/*
 * Formats chart label and tooltip values as text through the report's formatting service. NaN and
 * null give empty text, a missing format falls back to ToString, and formatting errors also fall
 * back to ToString.
 */
using System;
using GrapeCity.ActiveReports.Extensibility.Rendering;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.Rendering.Components.Interfaces;
using GrapeCity.ActiveReports.Rendering.Text;
using GcChart = GrapeCity.DataVisualization.Chart.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal static class TextFormatter
    {
        public static string GetFormattedText(object value, string format, RenderComponent.IChart chart)
        {
            if (value is double && Double.IsNaN((double)value))
            {
                return string.Empty;
            }

            if (string.IsNullOrEmpty(format))
            {
                return value?.ToString() ?? string.Empty;
            }
      
            // An InvalidCastException or FormatException thrown during formatting ends in
            // value.ToString() below; this includes a layout service that is not an
            // IFormattingService. The value is never null at that point, because a null value
            // returns before any cast.
            try
            {
                return FormatValue(value, format, chart);
            }
            catch (InvalidCastException) { }
            catch (FormatException) { }

            return value.ToString();
        }

        private static string FormatValue(object value, string format, RenderComponent.IChart chart)
        {
            if (value == null || value is DBNull)
                return String.Empty;

            // An expression evaluation error becomes the localized message, or empty text when no
            // localization service is available.
            if (value is Enterprise.Data.Expressions.Evaluation.VariantError)
            {
                var textService = (ILocalizedTextService)((IServiceProvider)chart).GetService(typeof(ILocalizedTextService));
                return textService?.GetLocalizedText("ExpressionEvaluationErrorMessage") ?? "";
            }

            // The chart's general layout service is narrowed to one for this chart item; if either
            // lookup gives null, plain ToString is used instead.
            var textLayoutService = (ITextLayoutService)((IServiceProvider)chart).GetService(typeof(ITextLayoutService));
            if (textLayoutService != null)
                textLayoutService = textLayoutService.GetTextLayoutService((IReportItem)chart);

            if (textLayoutService == null)
                return value.ToString();

            var formattingService = (IFormattingService)textLayoutService;
            String formattedText = formattingService.Format(value, format);

            return formattedText;
        }
    }
}
