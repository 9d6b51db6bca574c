/*
 * Defines the candlestick plot. It forwards its plot area, data schema and config to the shared
 * plot definition base. When a view is requested, it wraps the host and the plot data in a callout
 * host bound to this definition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CandlestickPlotDefinition<TPlotArea> : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartPlotDefinitionBase<TPlotArea> where TPlotArea : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPlotAreaDefinition
    {
        public CandlestickPlotDefinition(TPlotArea plotArea, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IDataSchema schema, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.PlotConfig3 config) : base(plotArea, schema, config, null) { }
        /// <summary>
        /// The data is cast with as, so data of any type other than CartesianPlotDataModel reaches
        /// the callout host as null instead of throwing.
        /// </summary>
        protected override GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPlotView CreateViewCore(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ICoordinateSystemHostView host, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPlotData data) { return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CalloutHost<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ICoordinateSystemHostView, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CandlestickPlotDefinition<TPlotArea>>(host, this, data as GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CartesianPlotDataModel); }
    }
}
