/*
 * Wraps a legend view so it can scroll. The container is built from the view's scroll rectangle
 * and logical content size. Scroll requests are forwarded to the view's content view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ScrollableContainer<T> : ScrollableContainerBase<T> where T : ILegendView
    {
        public ScrollableContainer(T view, bool horizontal, bool vertical) : base(view, horizontal, vertical)
        {
        }

        protected override ScrollContainer CreateContainer(bool onlyComputed, bool onlyRendered)
        {
            var _this = this;
            var v = (IView)source;
            var d = source;
            // The view's __scrollRect is passed for both rectangle arguments.
            return ScrollableContainerFactory._buildScrollableContainer(_this, v, d.__scrollRect, d.__scrollRect, d._contentLogicSize, true, true);
        }

        public override void _scrollTo(double xOffset, double yOffset)
        {
            var d = source;
            d._contentView()._scrollTo(xOffset, yOffset);
        }
    }
}
