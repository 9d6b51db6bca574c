/*
 * Legend symbol view builder for bar series that adds nothing to LegendSymbolViewBuilder2; its
 * constructor passes both flags through, defaulting to custom data off and NaN allowed.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using DataVisualization;

    using ActiveReports.Rdl.ReportItems.Chart.I;

    using GrapeCity.DataVisualization;

    using DataFrame;
    using ActiveReports;
    internal class BarSeriesDefinition : LegendSymbolViewBuilder2 {
        #region constructors

        public BarSeriesDefinition(bool enableCustomData = false, bool alloNaN = true) :
                base(enableCustomData, alloNaN) { }

        #endregion
    }
}
