/*
 * Places a symbol point on the axis whose category equals the point's category, letting that axis
 * turn the raw value into a location.
 */
using GrapeCity.DataVisualization.Chart.CartesianChart.View;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CategoryAxisSymbolPoint<TSeries, TDataPoint> : SymbolPointBase<TSeries, TDataPoint> where TSeries : ParallelSeriesView where TDataPoint : DataPoint3
    {
        public CategoryAxisSymbolPoint(TSeries series, CategoryValue category, TDataPoint dataPoint)
            : base(series, category, dataPoint)
        {
        }

        protected override IPoint2 ComputeLocation()
        {
            var categoryValue = _getCategoryValue();
            foreach (var axisView in _getParallelSeriesView()._getParallelPlotView()._getAxisViews())
            {
                // The first matching axis wins; if none matches, null is returned and the point is
                // hidden at layout.
                if (axisView._getCategoryValue() == categoryValue)
                {
                    var location = axisView._toLocation(_getValue().rawValue);
                    return location;
                }
            }

            return null;
        }
    }
}
