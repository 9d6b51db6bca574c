/*
 * Bridges a coordinate-system view to a scroll container: the container is sized from the view's
 * rectangle, and each scroll request is passed on to the view, its plot list view and its axes
 * view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ChartScrollAdapter<TView> : ScrollableContainerBase<TView> where TView : CoordinateSystemView2
	{
		public ChartScrollAdapter(TView view, bool horizontal, bool vertical) : base(view, horizontal, vertical)
		{
		}

		protected override ScrollContainer CreateContainer(bool horizontal, bool vertical)
		{
            IRectangle rect;
            rect = source._rectangle();
            // Content size is the rectangle divided by the view-size factors; for example, width
            // 200 with a horizontal size of 0.5 gives 400, and the same rectangle is passed twice.
            return ScrollableContainerFactory._buildScrollableContainer(this, (IView)source, rect, rect, GeometryFactory.buildSize(rect.width / source._getHorizontalViewSize(), rect.height / source._getVerticalViewSize()), horizontal, vertical);
		}

		public override void _scrollTo(double x, double y)
		{
            // The view's own offsets change and it redraws only when it can scroll, but the plot
            // list view and any axes view are scrolled either way.
            if (source._canScroll())
            {
                source.__scrollX = x;

                source.__scrollY = y;

                source._redraw();
            }

            source._getPlotListView()._scrollTo(x, y);

            if (source.__axesView != null)
            {
                source.__axesView._scrollTo(x, y);
            }
		}
	}
}
