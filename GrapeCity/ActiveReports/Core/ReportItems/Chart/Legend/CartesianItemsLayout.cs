/*
 * Waterfall overlay for bar plots: for each group passed to AddItemViews, it appends one
 * WaterfallConnectorView, bound to this layout and that group, to the existing item views.
 */
using GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianItemsLayout<T0, T1, T2> : WaterfallOverlayView<T0, T1, T2> where T0 : BarPlotView where T1 : ChartDataSource where T2 : IOverlayDefinition, IDataSource<T1>
    {

        public CartesianItemsLayout(T0 plotView, T2 overlay) : base(plotView, overlay)
        {
        }

        protected override void AddItemViews(GroupView group)
        {
            WaterfallConnectorView<T1, T2, CartesianItemsLayout<T0, T1, T2>> connector = new WaterfallConnectorView<T1, T2, CartesianItemsLayout<T0, T1, T2>>(this, group);
            ArrayExtensions.Append(_itemViews(), new ItemView[] { connector });
        }
    }
}
