/*
 * Holds a list of plot definitions together with a points config, read from a JSON element or
 * assigned by callers. Each list item is a PlotConfig3 such as PlotDefinition, and config is an
 * IPlotPointsConfig such as AxesOptions.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotsOptions : OptionBase, IPlotPoints, IChartOption
    {
        private List<PlotConfig3> _plots;

        private IPlotPointsConfig _config;

        [Converter(typeof(NamedItemListConverter), new object[] { true, "_PlotOption" })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementListConverter), new object[] { true, "_PlotOption" })]
        public List<PlotConfig3> plots
        {
            get { return _plots; }
            set
            {
                // The plots list is kept by reference and is never copied or given a default.
                if ((object)_plots != (object)value)
                {
                    _plots = value;
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_PlotPointsConfigOption" })]
        public IPlotPointsConfig config
        {
            get { return _config; }
            set
            {
                if ((object)_config != (object)value)
                {
                    _config = value;
                }
            }
        }
        /// <summary>
        /// Both members start null and stay null when no element is given. The base gets no
        /// element, so the JSON is applied only after these resets.
        /// </summary>
        public PlotsOptions(System.Nullable<JsonElement> element = default(System.Nullable<JsonElement>), bool? strictMode = default(bool?)) : base((System.Nullable<System.Text.Json.JsonElement>)default, strictMode)
        {
            this._plots = null;
            this._config = null;
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<PlotsOptions>(this, element, strictMode);
            }
        }
    }
}
