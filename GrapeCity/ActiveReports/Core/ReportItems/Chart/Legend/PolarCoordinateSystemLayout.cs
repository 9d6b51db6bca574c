/*
 * Accepts any polar coordinate system view and lays it out without measuring, returning a result
 * that holds only a clone of the given bounds and null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class PolarCoordinateSystemLayout : CoordinateSystemLayoutBase<IPolarCoordinateSystemView>
    {
        protected override IPolarCoordinateSystemView AsSupportedView(ICoordinateSystemView view) => view as IPolarCoordinateSystemView;
        protected override ICoordinateSystemLayout2 LayoutCore(IPolarCoordinateSystemView view, IChartRenderer renderer, IRenderContext context, IRectangle bounds) => new CoordinateSystemLayoutResult(bounds.clone(), null);
    }
}
