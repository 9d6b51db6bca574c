/*
 * Base overlay view over a CartesianPlotView3 that holds item views and group views. Building
 * overlay items walks the owner's cartesian group views through a collector callback, which wraps
 * each one in a CartesianGroupItemView. Layout and render run every item view between
 * beginTransform and restoreTransform with the default text style applied. Hit testing asks the
 * items in reverse order.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class PlotViewBase<T0, T1, T2> : OverlayItemBase<T0, T1, T2>, IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, IOverlayView where T0 : CartesianPlotView3 where T1 : IStyled where T2 : IOverlayDefinition, IDataSource<T1>
    {
        private readonly List<ItemView> itemViews;
        private List<GroupView> groupViews;
        public PlotViewBase(T0 a, T2 b) : base(a, b)
        {
            itemViews = new List<ItemView>();
            groupViews = new List<GroupView>();
        }

        public List<GroupView> _getGroupViews()
        {
            return groupViews;
        }

        public List<ItemView> _itemViews()
        {
            return itemViews;
        }

        public override void _buildOverlayItemViews()
        {
            // Replaces the list instead of clearing it, so a list obtained earlier from
            // _getGroupViews keeps its old contents.
            groupViews = BuildGroupViews();
        }

        protected List<GroupView> BuildGroupViews()
        {
            var collector = new GroupViewCollector();
            collector.owner = this;
            collector.groupViews = new List<GroupView>();
            // The collector ignores the IHitItem that each callback receives.
            _getCartesianPlotView()._traverseCartesianGroupView<IHitItem>(new Handler2<CartesianGroupView, IHitItem>(collector.CollectGroupView), null);
            return collector.groupViews;
        }

        protected GroupView CreateGroupView(CartesianGroupView a)
        {
            return new CartesianGroupItemView(this, a);
        }

        protected override IStyle2 CreateDefaultStyle()
        {
            return StyleBuilder._buildTextStyle(null, null, "Roboto", "9");
        }

        protected override void LayoutCore(IChartRenderer a, IRenderContext b)
        {
            // Paired with restoreTransform at the end, so any transform change made while laying
            // out the items ends with this call.
            a.beginTransform();
            StyleBuilder._applyAllStyle(a, _getDefaultStyle());
            StyleBuilder._clearTextStyle(a);
            foreach (ItemView c in _itemViews())
            {
                c._layout(a, b);
            }

            a.restoreTransform();
        }

        protected override void RenderCore(IChartRenderer a, IRenderContext b)
        {
            a.beginTransform();
            // Style is cleared before the default is applied, so attributes left over from earlier
            // drawing do not carry into these items.
            StyleBuilder._clearAllStyle(a);
            StyleBuilder._applyAllStyle(a, _getDefaultStyle());
            foreach (ItemView c in _itemViews())
            {
                c._render(a, b);
            }

            a.restoreTransform();
        }

        public override IHitTestResult _hitTest(IPoint2 a, int b, IPredicate<IHitTestResult> c)
        {
            // Answers only for its own z level; any other level gets null without testing a single
            // item.
            if (_zLevel != b)
            {
                return null;
            }

            var d = _itemViews();
            // Scans from the last item back because render draws items in list order, so the last
            // item is on top and should win an overlapping hit.
            for (int e = d.Count - 1; e >= 0; e--)
            {
                IHitTestResult f = d[e]._hitTest(a, b, c);
                if (f != null)
                {
                    return f;
                }
            }

            return null;
        }

        public CartesianPlotView3 _getCartesianPlotView()
        {
            // The cast holds when _owner is the T0 passed to the constructor, since T0 is
            // constrained to CartesianPlotView3.
            return (CartesianPlotView3) _owner;
        }

        sealed class GroupViewCollector
        {
            public PlotViewBase<T0, T1, T2> owner;
            public List<GroupView> groupViews;

            internal void CollectGroupView(CartesianGroupView c, IHitItem d)
            {
                var e = owner.CreateGroupView(c);
                if (e != null)
                {
                    groupViews.Append(new[] {e});
                }
            }
        }
    }
}
