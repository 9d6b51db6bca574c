/*
 * Wraps one CartesianGroupView as a child view of an overlay, and the overlay given to the
 * constructor becomes its parent. Layout forwards to an empty LayoutCore, while hit testing and
 * queryInterface both return null. Apart from handing back the wrapped group view, the item lays
 * out nothing and answers no query.
 */
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianGroupItemView : ChartElementBase2<IOverlayView>, GroupView, IView, IInterfaceQueryable
    {
        /// <summary>
        /// Set once at construction, and _getCartesianGroupView returns this same instance.
        /// </summary>
        private readonly CartesianGroupView groupView;
        public CartesianGroupItemView(IOverlayView a, CartesianGroupView b) : base(a)
        {
            groupView = b;
        }

        public void _layout(IChartRenderer a, IRectangle b, IRenderContext c)
        {
            LayoutCore(a, b, c);
        }

        protected void LayoutCore(IChartRenderer a, IRectangle b, IRenderContext c)
        {
        }

        public CartesianGroupView _getCartesianGroupView()
        {
            return groupView;
        }

        public IHitTestResult _hitTest(IPoint2 a, int b, IPredicate<IHitTestResult> c)
        {
            return null;
        }

        public IChartElement3 parent
        {
            get { return _owner; }
        }

        public ElementType ElementKind
        {
            get { return ElementType.Unknown; }
        }

        public override IInterfaceQueryable queryInterface(string a)
        {
            return null;
        }
    }
}
