/*
 * Point view for one data point on a value axis in a parallel symbol series. It extends the base
 * data-point styling with a line style option.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelSymbolPointView : ValueAxisSymbolPoint<ParallelSymbolSeriesBase, DataPoint3>, BoundedPlotView
    {
        public ParallelSymbolPointView(ParallelSymbolSeriesBase a, CategoryValue b, DataPoint3 c)
            : base(a, b, c)
        {
        }

        protected override void ApplyDataPointStyle(IStyle2 a)
        {
            // The base style is applied first, and then the line style option from the internal
            // style is layered on top so it can override it.
            base.ApplyDataPointStyle(a);
            ChartStyleConverter._applyDataPointLineStyleOption(a, _internalStyle());
        }
    }
}
