/*
 * Base for legend content views that hold a list of item views and pass rendering, hit-testing and
 * rectangle intersection on to them. Each of those passes walks _layoutedLegendItemViews and skips
 * items that report themselves invisible. That list is the full item list by default, and
 * subclasses narrow it to the items they actually laid out. A null list makes rendering and
 * intersection do nothing and sends hit-testing straight to the base.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    internal abstract class LegendItemsView : LegendViewBase, IItemizedLegendView, ILegendContentView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IScrollableView, IBoundable, ILayoutable, IMeasurable
    {
        /// <summary>
        /// Supplied by the constructor and never replaced; _legendItemViews returns this same list.
        /// </summary>
        private readonly List<ILegendItemView> _itemViews;

        public LegendItemsView(ILegendView a, List<ILegendItemView> b)
        : base(a)
        {
            _itemViews = b;
        }

        /// <summary>
        /// Does nothing by default; the flow subclass uses it to drop its cached layout.
        /// </summary>
        public virtual void Init(ISize a)
        {
        }

        public virtual ISize calcInnerContentSize()
        {
            return null;
        }

        /// <summary>
        /// Null when the owner is not an ItemizedLegend.
        /// </summary>
        public ItemizedLegend _itemizedLegendView()
        {
            return _owner as ItemizedLegend;
        }

        public List<ILegendItemView> _legendItemViews()
        {
            return _itemViews;
        }

        public virtual List<ILegendItemView> _layoutedLegendItemViews()
        {
            return _legendItemViews();
        }

        /// <summary>
        /// True only when one of the rotated rectangle's four corners falls inside a visible item's
        /// rectangle. A rectangle that merely crosses an item without enclosing a corner in it
        /// returns false.
        /// </summary>
        public override bool _intersectWith(RotatedRectangle a)
        {
            List<ILegendItemView> b = _layoutedLegendItemViews();
            if (b == null)
            {
                return false;
            }
            foreach (ILegendItemView c in b)
            {
                if (c._isVisible())
                {
                    IRectangle d = c._rectangle();
                    if (d.contains(a.leftTop) || d.contains(a.leftBottom) || d.contains(a.rightTop) || d.contains(a.rightBottom))
                    {
                        return true;
                    }
                }
            }
            return false;
        }

        protected override void RenderContent(IChartRenderer a, IRectangle b, IRenderContext c)
        {
            base.RenderContent(a, b, c);
            List<ILegendItemView> d = _layoutedLegendItemViews();
            if (d == null)
            {
                return;
            }
            foreach (ILegendItemView e in d)
            {
                if (e._isVisible())
                {
                    e._render(a, c);
                }
            }
        }

        /// <summary>
        /// Items are tried in list order and the first non-null result wins; the base hit test runs
        /// only when no item matches.
        /// </summary>
        protected override IHitTestResult HitTestOffset(IPoint2 a, int b, IPredicate<IHitTestResult> c)
        {
            List<ILegendItemView> d = _layoutedLegendItemViews();
            if (d != null)
            {
                foreach (ILegendItemView e in d)
                {
                    if (e._isVisible())
                    {
                        IHitTestResult f = e._hitTest(a, b, c);
                        if (f != null)
                        {
                            return f;
                        }
                    }
                }
            }
            return base.HitTestOffset(a, b, c);
        }
    }
}
