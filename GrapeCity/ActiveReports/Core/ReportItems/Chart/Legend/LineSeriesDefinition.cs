/*
 * Legend symbol view builder for line series: it keeps the base constructor flags, defaulting to
 * custom data off and NaN allowed, and replaces the default symbol view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using DataVisualization;

    using ActiveReports.Rdl.ReportItems.Chart.I;

    using GrapeCity.DataVisualization;

    using DataFrame;
    using ActiveReports;
    internal class LineSeriesDefinition : LegendSymbolViewBuilder2 {
        #region constructors

        public LineSeriesDefinition(bool enableCustomData = false, bool alloNaN = true) : base(enableCustomData, alloNaN) { }

        #endregion

        /// <summary>
        /// Every default legend symbol becomes a ScatterLegendSymbol with null as its second
        /// argument; plotDefinition is not read.
        /// </summary>
        protected override ILegendSymbolView CreateDefaultSymbolView(ILegendItemView dataFrame, IPlotDefinition plotDefinition) =>
                new ScatterLegendSymbol(dataFrame, null);
    }
}
