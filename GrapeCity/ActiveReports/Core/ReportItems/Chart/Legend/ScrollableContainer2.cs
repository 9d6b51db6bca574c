/*
 * Wraps a legend list view in a scroll container that scrolls both ways. The container is built
 * from the view's scroll rectangle and logical size, and scrolling is passed on to the view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ScrollableContainer2<T> : ScrollableContainerBase<T> where T : ILegendListView
    {
        public ScrollableContainer2(T view) : base(view, true, true) { }

        protected override ScrollContainer CreateContainer(bool horizontalScrollable, bool verticalScrollable)
        {
            var legend = this;
            return ScrollableContainerFactory._buildScrollableContainer(legend, (IView)source, source._getScrollRect(),
                source._getScrollRect(), source._getLogicSize(), true, true);
        }

        public override void _scrollTo(double left, double top)
        {
            source._scrollTo(left, top);
        }
    }
}
