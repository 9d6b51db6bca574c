/*
 * Supplies values for a legend title template: one recognised token resolves to the legend's
 * title, formatted with _formatting. queryInterface exposes the provider under two recognised
 * interface names. The default format string is stored as given and returned for any syntax.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.ActiveReports.Core.Data.DataEngine;
    using GrapeCity.DataVisualization.ChartDataModels;

    internal class LegendTitleTokenProvider : ITokenValueProvider, IInterfaceQueryable, ITemplateFormatter
    {
        private readonly string _defaultFormat;
        protected readonly ILegendItemData _legend;
        protected readonly IValueFormatter _formatting;

        /// <summary>
        /// When no formatter is given, one is built by the default string formatting builders from
        /// the plugin collection of the legend data model's definition.
        /// </summary>
        public LegendTitleTokenProvider(ILegendItemData a, string b, IValueFormatter c = null)
        {
            this._legend = a;
            this._defaultFormat = b;
            this._formatting = c != null ? c : FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, a._getIItemizedLegendDataModel()._getDefinition()._pluginCollection);
        }

        /// <summary>
        /// Returns null for a null or unrecognised token, and also when the title is null; b and c
        /// are not used.
        /// </summary>
        public virtual IStringifiable getTokenValue(string a, string b, double? c = null)
        {
            if (a == null)
            {
                return null;
            }
            if (a == ResourceStrings.LookupString("", 57666))
            {
                string d = _legend._title();
                if (d != null)
                {
                    return new FormattedValue(d, _formatting);
                }
            }
            return null;
        }

        public string _getDefaultFormat(IExpressionSyntax a)
        {
            return _defaultFormat;
        }

        public string _getDefaultFormatType()
        {
            return null;
        }

        public IValueFormatter _getStringFormatting()
        {
            return this._formatting;
        }

        /// <summary>
        /// Returns this for either of the two looked-up names and null for any other name.
        /// </summary>
        public IInterfaceQueryable queryInterface(string a)
        {
            if (a == ResourceStrings.LookupString("", 59971) || a == ResourceStrings.LookupString("", 60013))
            {
                return this;
            }
            return null;
        }
    }
}
