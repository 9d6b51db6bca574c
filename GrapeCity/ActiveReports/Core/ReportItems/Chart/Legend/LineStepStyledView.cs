/*
 * Point view that styles like MarkerView and then applies the data point line style option to its
 * internal style.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using DataVisualization;

    using ActiveReports.Rdl.ReportItems.Chart.I;

    using GrapeCity.DataVisualization;
    internal class LineStepStyledView : MarkerView {
        public LineStepStyledView(ICartesianSeriesView plotView, CartesianPointData axisView, int zLevel) : base(plotView, axisView, zLevel) { }

        /// <summary>
        /// The line style step runs after the base styling, working on the same internal style.
        /// </summary>
        protected override void ApplyStyleOption(IStyle2 context) {
            base.ApplyStyleOption(context);
            ChartStyleConverter._applyDataPointLineStyleOption(context, this._internalStyle());
        }
    }
}
