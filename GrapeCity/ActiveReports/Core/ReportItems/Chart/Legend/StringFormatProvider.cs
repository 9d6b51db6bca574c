/*
 * Gives the chart engine a value formatter that passes numbers, dates, booleans and other values
 * to the report's formatting service. The provider presents itself as a string-format plugin, and
 * each build call creates a StringFormatter that shares its layout service and style. The
 * formatter picks a format string by the value's runtime type, casts the layout service to a
 * formatting service, and falls back to the value's own text when the service returns nothing.
 */
using System;

using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.Rendering.Components.Interfaces;
using GrapeCity.ActiveReports.Rendering.Text;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class StringFormatProvider : IStringFormat, IInterfaceQueryable, IPluginInfo
    {
        private readonly ITextLayoutService layoutService;

        private readonly IStyle style;
        public string name => "StringFormatting";

        public string type => "StringFormat";

        public double priority => 1d;

        public StringFormatProvider(ITextLayoutService layoutService, IStyle style)
        {
            this.layoutService = layoutService;
            this.style = style;
        }

        /// <summary>
        /// Each call returns a new formatter holding the same service and style references.
        /// </summary>
        public IValueFormatter build()
        {
            return new StringFormatter(layoutService, style);
        }

        public IInterfaceQueryable queryInterface(string name)
        {
            return null;
        }

        private class StringFormatter : IValueFormatter
        {
            private readonly ITextLayoutService layoutService;

            private readonly IStyle style;
            public StringFormatter(ITextLayoutService layoutService, IStyle style)
            {
                this.layoutService = layoutService;
                this.style = style;
            }

            public string format(string format, ChartValue value, string culture = null)
            {
                // Numbers fall back to "0.##" when the format is null or empty; dates and booleans
                // receive the format exactly as passed, even if it is empty.
                string numberFormat = string.IsNullOrEmpty(format) ? defaultFormat(GrapeCity.DataVisualization.Options.DataType.Number, false) : format;
                switch (value?.Value)
                {
                    case int intValue:
                        // layoutService must implement IFormattingService or the cast throws. A
                        // null service yields null here, so the ChartValue's own ToString is
                        // returned.
                        return ((IFormattingService)layoutService)?.Format((object)intValue, numberFormat) ?? value.ToString();
                    case double doubleValue:
                        return ((IFormattingService)layoutService)?.Format((object)doubleValue, numberFormat) ?? value.ToString();
                    case float floatValue:
                        return ((IFormattingService)layoutService)?.Format((object)floatValue, numberFormat) ?? value.ToString();
                    case DateTime dateValue:
                        return ((IFormattingService)layoutService)?.Format((object)dateValue, format) ?? value.ToString();
                    // Script dates are converted to local date time before formatting.
                    case ScriptDate scriptDate:
                        return FormatScriptDate(format, scriptDate, value);
                    case bool boolValue:
                        return ((IFormattingService)layoutService)?.Format((object)boolValue, format) ?? value.ToString();
                    default:
                        // Any other value is formatted as its text. A null value passes null text,
                        // and the result is an empty string when the service returns nothing.
                        return ((IFormattingService)layoutService)?.Format((object)(value != null ? value.ToString() : null), format) ?? string.Empty;
                }
            }

            private string FormatScriptDate(string format, ScriptDate date, ChartValue value)
            {
                // The extended service also receives the style, so it is tried first; without it
                // the plain service formats the local date time, and a null result falls back to
                // that date's own ToString.
                GrapeCity.ActiveReports.Rendering.Components.Interfaces.IExtendedFormattingService extendedService = layoutService as GrapeCity.ActiveReports.Rendering.Components.Interfaces.IExtendedFormattingService;
                if (extendedService != null)
                {
                    return extendedService.Format(date.getLocalDateTime(), style, format) ?? value.ToString();
                }

                return ((IFormattingService)layoutService)?.Format(date.getLocalDateTime(), format) ?? date.getLocalDateTime().ToString();
            }

            public string defaultFormat(GrapeCity.DataVisualization.Options.DataType dataType, bool? isPercent)
            {
                // Number maps to "0.##" and every other data type maps to "g".
                return dataType != GrapeCity.DataVisualization.Options.DataType.Number ? "g" : "0.##";
            }
        }
    }
}
