/*
 * Lays out legend items in a flowing arrangement. Horizontal orientation groups them into a
 * LegendItemGroup of rows, and any other orientation groups them into a ColumnStrip of columns.
 * _measure measures each visible item, records those items as the laid-out list and builds the
 * rows or columns once; OnLayoutComplete then places every item rectangle from that structure.
 * _enlarge lets a wrapping legend trade space in one dimension for space in the other, first
 * saving the previous rows or columns into _savedLayout so that _restore can put them back. Init
 * clears both the built structure and the saved copy, so the next _measure rebuilds from scratch.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using GrapeCity.DataVisualization.Options;

    internal class FlowLegendItemsView : LegendItemsView
    {
        /// <summary>
        /// Built lazily by _measure for non-horizontal orientations; null until then and again
        /// after Init.
        /// </summary>
        private ColumnStrip _columns;

        /// <summary>
        /// Built lazily by _measure for horizontal orientation; null until then and again after
        /// Init.
        /// </summary>
        private LegendItemGroup _rows;

        /// <summary>
        /// Holds the rows or columns as they were before the last _enlarge so _restore can return
        /// to them; its fields are null when nothing has been saved.
        /// </summary>
        private readonly LayoutTable _savedLayout;

        /// <summary>
        /// Visible items from the most recent _measure; null before the first measure, so the
        /// inherited render, hit-test and intersection code does nothing until then.
        /// </summary>
        private List<ILegendItemView> _layoutedItems;

        public FlowLegendItemsView(ILegendView a, List<ILegendItemView> b)
        : base(a, b)
        {
            _savedLayout = new LayoutTable();
        }

        /// <summary>
        /// Overrides the base list so rendering, hit-testing and intersection only see the items
        /// the last measure kept.
        /// </summary>
        public override List<ILegendItemView> _layoutedLegendItemViews()
        {
            return _layoutedItems;
        }

        /// <summary>
        /// The size argument is not used; clearing the structures forces _measure to rebuild them,
        /// and clearing the saved copy makes _restore do nothing.
        /// </summary>
        public override void Init(ISize a)
        {
            _columns = null;
            _rows = null;
            _savedLayout.rows = null;
            _savedLayout.cols = null;
        }

        /// <summary>
        /// Starts with a single ColumnBlock holding every item; splitting into more columns happens
        /// later through ColumnStrip.enlarge. Without a title, the title position is treated as
        /// Below.
        /// </summary>
        private ColumnStrip BuildColumns(List<ILegendItemView> a)
        {
            ColumnStrip d = default;
            Position b = _itemizedLegendView()._titlePosition();
            if (!_itemizedLegendView()._hasTittle())
            {
                b = Position.Below;
            }
            // True only for a non-horizontal orientation with labels on Top or Bottom, where the
            // symbol is stacked with the label rather than placed beside it.
            bool c = _orientation() == Orientation.Horizontal ? false : _itemizedLegendView()._labelPosition() == LabelPosition.Top ? true : _itemizedLegendView()._labelPosition() == LabelPosition.Bottom;
            d = new ColumnStrip(c, b);
            ColumnBlock e = new ColumnBlock(d);
            d.push(e);
            foreach (ILegendItemView f in a)
            {
                ISize g = f.itemSize;
                // When symbols sit beside labels, the symbol width is left out of the item width:
                // an item 80 wide with a 16-wide symbol enters the column as 64 wide, and
                // OnLayoutComplete supplies the column's widest symbol through _legendSymbolSize
                // instead.
                if (!c)
                {
                    g = GeometryFactory.buildSize(f.itemSize.width - f.symbolSize.width, f.itemSize.height);
                }
                LegendItem2 h = new LegendItem2(g, f);
                e.push(h);
            }
            return d;
        }

        /// <summary>
        /// Mirror of BuildColumns: a single LegendRow holding every item, split later by
        /// LegendItemGroup.enlarge.
        /// </summary>
        private LegendItemGroup BuildRows(List<ILegendItemView> a)
        {
            LegendItemGroup d = default;
            Position b = _itemizedLegendView()._titlePosition();
            if (!_itemizedLegendView()._hasTittle())
            {
                b = Position.Below;
            }
            // True only for horizontal orientation with labels on Right or Left.
            bool c = _orientation() != Orientation.Horizontal ? false : _itemizedLegendView()._labelPosition() == LabelPosition.Right ? true : _itemizedLegendView()._labelPosition() == LabelPosition.Left;
            d = new LegendItemGroup(c, b);
            LegendRow e = new LegendRow(d);
            d.Push(e);
            foreach (ILegendItemView f in a)
            {
                ISize g = f.itemSize;
                // Otherwise the symbol height is removed from the item height, and the row's
                // tallest symbol is passed in at layout time.
                if (!c)
                {
                    g = GeometryFactory.buildSize(f.itemSize.width, f.itemSize.height - f.symbolSize.height);
                }
                LegendItem2 h = new LegendItem2(g, f);
                e.push(h);
            }
            return d;
        }

        /// <summary>
        /// Returns the space freed in the shrinking dimension paired with the current size in the
        /// other. Returns null when nothing was freed or when the legend's direction does not match
        /// the orientation. Falls back to the base when wrapping is off. Needs _measure to have
        /// built the structure first.
        /// </summary>
        public override ISize _enlarge()
        {
            double b = 0;
            double c = 0;
            if (!_itemizedLegendView()._wrapping())
            {
                return base._enlarge();
            }
            if (_itemizedLegendView()._isVertical())
            {
                if (_orientation() == Orientation.Horizontal)
                {
                    return null;
                }
                double a = _columns.height;
                b = _columns.width;
                // The copy is taken before enlarging so _restore can undo this step if the result
                // is rejected.
                _savedLayout.cols = _columns.copy(_columns.list);
                _columns.enlarge();
                // Height freed by adding columns: 200 tall before and 120 after gives 80.
                c = a - _columns.height;
                // A title beside the columns keeps the legend at least as high as the title, so
                // only height beyond the title counts. With a 150-high title on the left, the
                // example gives 200 - 150 = 50.
                if (_columns.height < _itemizedLegendView().titleSize.height)
                {
                    if (_itemizedLegendView()._titlePosition() == Position.Left || _itemizedLegendView()._titlePosition() == Position.Right)
                    {
                        c = a - _itemizedLegendView().titleSize.height;
                    }
                }
                // The legend grows by whatever width the new columns added.
                _itemizedLegendView().size.width = _itemizedLegendView().size.width + (_columns.width - b);
                if (c <= 0)
                {
                    return null;
                }
                else
                {
                    return GeometryFactory.buildSize(_itemizedLegendView().size.width, c);
                }
            }
            else
            {
                if (_orientation() != Orientation.Horizontal)
                {
                    return null;
                }
                double d = _rows.height;
                double e = _rows.width;
                _savedLayout.rows = _rows.Copy(_rows.Items);
                _rows.enlarge();
                // Width freed by adding rows, computed the same way as the column case.
                double f = e - _rows.width;
                // A title above or below keeps the legend at least as wide as the title, so the
                // freed width is measured against the title width.
                if (_rows.width < _itemizedLegendView().titleSize.width)
                {
                    if (_itemizedLegendView()._titlePosition() == Position.Above || _itemizedLegendView()._titlePosition() == Position.Below)
                    {
                        f = e - _itemizedLegendView().titleSize.width;
                    }
                }
                // The legend grows by whatever height the new rows added.
                _itemizedLegendView().size.height = _itemizedLegendView().size.height + (_rows.height - d);
                if (f <= 0)
                {
                    return null;
                }
                else
                {
                    return GeometryFactory.buildSize(f, _itemizedLegendView().size.height);
                }
            }
        }

        /// <summary>
        /// Acts only when a saved copy exists for the current orientation. The size difference of
        /// the restored structure is applied back to the legend size, undoing the growth that
        /// _enlarge added.
        /// </summary>
        public override void _restore()
        {
            if (_itemizedLegendView()._isVertical())
            {
                if (_orientation() != Orientation.Horizontal && _savedLayout.cols != null)
                {
                    double a = _columns.width;
                    _columns.list = _savedLayout.cols;
                    _columns.onColumChange();
                    _itemizedLegendView().size.width = _itemizedLegendView().size.width + (_columns.width - a);
                }
            }
            else
            {
                if (_orientation() == Orientation.Horizontal && _savedLayout.rows != null)
                {
                    double a = _rows.height;
                    _rows.Items = _savedLayout.rows;
                    _rows.onRowChange();
                    _itemizedLegendView().size.height = _itemizedLegendView().size.height + (_rows.height - a);
                }
            }
        }

        /// <summary>
        /// Reads the built rows or columns, so it must be called after _measure.
        /// </summary>
        public override ISize calcInnerContentSize()
        {
            ISize a = default;
            if (_orientation() == Orientation.Horizontal)
            {
                a = GeometryFactory.buildSize(_rows.width, _rows.height);
            }
            else
            {
                a = GeometryFactory.buildSize(_columns.width, _columns.height);
            }
            return a;
        }

        /// <summary>
        /// Measures the visible items, caches them, and builds the rows or columns on the first
        /// call only. Later calls reuse the cached structure until Init, even if the available size
        /// changes.
        /// </summary>
        public override IMeasureResult _measure(IChartRenderer a, ISize b)
        {
            double? c = default;
            // For a vertical legend the width limit is groupMaxWidth capped by the available
            // width; failing that it is groupWidth, and otherwise it stays unset.
            if (_itemizedLegendView()._isVertical())
            {
                double? d = default;
                double? g = default;
                d = _itemizedLegendView()._legendListView()._groupWidth();
                g = _itemizedLegendView()._legendListView()._groupMaxWidth();
                if (g.HasValue)
                {
                    c = MathHelper.min(new double?[] { g, b.width });
                }
                else
                {
                    if (d.HasValue)
                    {
                        c = d;
                    }
                }
            }
            ISize e = GeometryFactory.buildSize(0, 0);
            List<ILegendItemView> f = new List<ILegendItemView>();
            foreach (ILegendItemView g in _legendItemViews())
            {
                if (g._isVisible())
                {
                    f.Add(g);
                    // Items with Fit overflow are measured against a fixed 2048 by 2048 box rather
                    // than the available size.
                    ISize h = GeometryFactory.buildSize(2048, 2048);
                    if (g._textOverflow() != TextOverflow.Fit)
                    {
                        h = b.clone();
                        // When no width limit was found above, the plot area width is used.
                        h.width = c.HasValue ? c.Value : _itemizedLegendView()._getPlotAreaView()._getRectangle().width;
                        h = _itemizedLegendView()._calculateMeasureSize(a, h, g._textOverflow());
                    }
                    g._measure(a, h);
                }
            }
            // Replaced on every call, so items hidden since the last measure drop out of rendering
            // and hit-testing.
            _layoutedItems = f;
            if (_orientation() == Orientation.Horizontal)
            {
                if (_rows == null)
                {
                    _rows = BuildRows(f);
                }
                e.width = _rows.width;
                e.height = _rows.height;
                return new MeasureResult(e);
            }
            else
            {
                if (_columns == null)
                {
                    _columns = BuildColumns(f);
                }
                e.width = _columns.width;
                e.height = _columns.height;
                return new MeasureResult(e);
            }
        }

        /// <summary>
        /// Places items starting from the content rectangle's top-left corner, using the structure
        /// built during measure; nothing is placed if that structure has not been built.
        /// </summary>
        protected override void OnLayoutComplete(IChartRenderer a, IRectangle b, IRenderContext c)
        {
            base.OnLayoutComplete(a, b, c);
            double d = b.left;
            double e = b.top;
            if (_orientation() == Orientation.Horizontal)
            {
                if (_rows != null)
                {
                    foreach (LegendRow g in _rows.Items)
                    {
                        double h = d;
                        // Every item in the row is laid out with the row's tallest symbol height,
                        // so symbols line up across the row.
                        c._legendSymbolSize = GeometryFactory.buildSize(0, g.maxSymbolHeight);
                        foreach (LegendItem2 i in g.items)
                        {
                            IBoundingBox k = g.margin(i);
                            // The rectangle keeps the item width and spans the row height minus
                            // the vertical margins; x then moves past the item and both horizontal
                            // margins.
                            i.view._layout(a, GeometryFactory.buildRectangle(h + k.left, e + k.top, i.width, g._height() - k.top - k.bottom), c);
                            h = h + (i.width + k.left + k.right);
                        }
                        // The next row starts directly below this one.
                        e = e + g._height();
                    }
                }
            }
            else
            {
                if (_columns != null)
                {
                    foreach (ColumnBlock l in _columns.list)
                    {
                        // Items in a column share the column's widest symbol width.
                        c._legendSymbolSize = GeometryFactory.buildSize(l.maxSymbolWidth, 0);
                        double n = e;
                        foreach (LegendItem2 o in l.items)
                        {
                            IBoundingBox p = l.margin(o);
                            // Width is the column width minus the horizontal margins; y advances
                            // by the item height plus the vertical margins.
                            o.view._layout(a, GeometryFactory.buildRectangle(d + p.left, n + p.top, l._width() - p.left - p.right, o.height), c);
                            n = n + (o.height + p.top + p.bottom);
                        }
                        d = d + l._width();
                    }
                }
            }
            // Cleared so the shared render context does not carry the last row's or column's
            // symbol size into later layout.
            c._legendSymbolSize = null;
        }
    }
}
