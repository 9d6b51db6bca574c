/*
 * Builds, measures, positions, draws and hit-tests a single chart legend entry made of a label
 * view and a symbol view, both created from builders supplied by the item's data. The legend owner
 * calls _measure first, which computes the combined size for the owner's label position and stores
 * it in itemSize and symbolSize. _layout then reads symbolSize to place the symbol and label
 * inside the given bounds, and records the entry's final rectangle. That rectangle drives hit
 * testing and the shape returned by shapes. Text styling is layered from the chart config down to
 * the item option, and a dimmed variant is used when the item's data reports it is filtered.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendItemView : ChartElementBase2<ILegendView>, ILegendItemView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IHoverable, ISelectionView, IMeasurable, ILegendItemModel, IShapesContainer
    {

        /// <summary>
        /// Built once in the constructor from the data's label view builder, with this item passed
        /// as the label's owner; never replaced afterwards.
        /// </summary>
        private readonly ILegendItemLabelView labelView;
        /// <summary>
        /// Built once by BuildSymbolView; protected so subclasses can reach it while rendering, hit
        /// testing and sizing.
        /// </summary>
        protected readonly ILegendSymbolView symbolView;
        /// <summary>
        /// Starts as the shared read-only rectangle and is replaced only by LayoutContent, so hit
        /// tests and BuildShape use that placeholder until the first layout.
        /// </summary>
        private IRectangle rectangle;

        /// <summary>
        /// Plain flags; only a hover change is passed on to the label, while selection changes
        /// notify nothing.
        /// </summary>
        private bool selectedState, hoverState;

        /// <summary>
        /// Created lazily, either from an explicit option or by dimming the normal label style, and
        /// applied only while the data is filtered.
        /// </summary>
        private IStyle2 filteredOutLabelStyle;
        /// <summary>
        /// Cache for GetLabelStyle, built on first use and never rebuilt, so option changes made
        /// later are not picked up.
        /// </summary>
        private IStyle2 labelStyle;

        /// <summary>
        /// The data must be set before both builders run, because each builder call reads it; the
        /// label is built before the symbol.
        /// </summary>
        public LegendItemView(ILegendView owner, ILegendItemData data) : base(owner)
        {
            rectangle = RectangleValue.ReadOnlyRect;
            _data = data;
            labelView = data._getLegendItemLabelViewBuilder()._buildLegendItemLabelView(this);
            symbolView = BuildSymbolView();
        }


        public ILegendSymbolView _getSymbolView()
        {
            return symbolView;
        }

        public string _getTitle()
        {
            return _data._title();
        }

        /// <summary>
        /// Allocates a fresh list on every call through relatedModels, so this is zero for any data
        /// that is not a RelatedPointLegendItem.
        /// </summary>
        public int _getRelatedViewCount()
        {
            return relatedModels().Count;
        }


        /// <summary>
        /// Passes the plot definition reached through the itemized legend data model, so the symbol
        /// can match the plot it stands for.
        /// </summary>
        protected ILegendSymbolView BuildSymbolView()
        {
            var builder = _data._getLegendSymbolViewBuilder();
            var plotDefinition = _data._getIItemizedLegendDataModel()._getDefinition()._getPlotDefinition();
            var view = builder._buildLegendSymbolView(this, plotDefinition);
            return view;
        }

        /// <summary>
        /// Called only from _updateHover, and only when the hover flag actually changes, so the
        /// label is not updated again with the same value.
        /// </summary>
        protected void OnHoverChanged()
        {
            labelView._updateHover(_isHover());
        }

        public ElementType ElementKind
        {
            get { return ElementType.LegendItem; }
        }

        public IChartElement3 parent
        {
            get { return _owner; }
        }

        public string title
        {
            get { return _data._title(); }
        }

        public double? size
        {
            get { return _data._size; }
        }

        public IColor color
        {
            get { return _data._color(); }
        }

        public string shape
        {
            get { return _data._shape; }
        }

        /// <summary>
        /// Converts the label view into its model form on every read, so callers should not expect
        /// the same instance each time.
        /// </summary>
        public ILegendLabel label
        {
            get
            {
                var labelModel = ModelResolver._toLegendItemLabelModel(_getLabelView());
                return labelModel;
            }
        }

        public IFilterable symbol
        {
            get
            {
                var symbolModel = ModelResolver._toLegendItemSymbolModel(symbolView);
                return symbolModel;
            }
        }

        public bool visible
        {
            get { return _visible; }
            set { _visible = value; }
        }

        public bool selected
        {
            get { return _isSelected(); }
            set { _updateSelected(value); }
        }

        public bool hover
        {
            get { return _isHover(); }
            set { _updateHover(value); }
        }

        /// <summary>
        /// Only data of type RelatedPointLegendItem has related point views; those are converted to
        /// a list, and any other data yields a new empty list.
        /// </summary>
        public List<IChartElement3> relatedModels()
        {
            var data = _data;
            if (data is RelatedPointLegendItem relatedItem)
            {

                var views = ArrayExtensions.asArray<IChartElement3>(relatedItem._getRelatedPointViews());
                return views;
            }
            return new List<IChartElement3>();
        }

        public bool _isSelected()
        {
            return selectedState;
        }

        /// <summary>
        /// The comparison only avoids rewriting the same value; unlike hover, nothing else is told
        /// of the change.
        /// </summary>
        public void _updateSelected(bool value)
        {
            if (selectedState != value)
            {
                selectedState = value;
            }
        }

        public bool _isHover()
        {
            return hoverState;
        }

        public void _updateHover(bool value)
        {
            if (hoverState != value)
            {
                hoverState = value;
                OnHoverChanged();
            }
        }


        /// <summary>
        /// Builds a new single unrotated rectangle from the current layout rectangle on each read.
        /// </summary>
        public List<IShape> shapes
        {
            get
            {
                return new List<IShape> { BuildShape() };
            }
        }

        /// <summary>
        /// Answers with this object for several model and view interface names; any other name goes
        /// to the base class lookup.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string name)
        {
            if (name == "ILegendItemModel" || name == "dic" || name == "ILegendItemsViewModel" || name == "ILegendItemLayoutViewModel" || name == "IChartElementView")
            {
                return this;
            }
            return base.queryInterface(name);
        }


        public ILegendItemData _data { get; private set; }

        /// <summary>
        /// Set by _measure to a copy of the total item size, including any clamping to the
        /// available space.
        /// </summary>
        public ISize itemSize { get; set; }

        /// <summary>
        /// Set by _measure and read by LayoutContent, which can overwrite its width or height in
        /// place from the render context's legend symbol size.
        /// </summary>
        public ISize symbolSize { get; set; }

        /// <summary>
        /// A null option leaves everything unchanged. A non-null option is applied over any
        /// existing style, so repeated calls layer their settings on one object. Because
        /// UpdateFilteredOutStyle only builds a style when none exists, a style created here also
        /// stops the automatic dimming.
        /// </summary>
        public void _setFilteredOutLabelStyleByOption(TextStyleOption option)
        {
            if (option != null)
            {
                if (filteredOutLabelStyle == null)
                {
                    filteredOutLabelStyle = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
                }
                ChartStyleConverter._applyTextStyleOption(filteredOutLabelStyle, option);
            }
        }

        /// <summary>
        /// Returns null whenever the data is not filtered, which ApplyAllStyles then passes to the
        /// style applier in place of a second style.
        /// </summary>
        public IStyle2 _getFilteredOutLabelStyle()
        {
            if (_data._filtered)
            {
                return filteredOutLabelStyle;
            }
            return null;
        }

        public IStyle2 _filteredOutSymbolStyle { get; set; }


        public IRectangle _rectangle()
        {
            return rectangle;
        }

        /// <summary>
        /// Only forwards to the data; cached label style and measured sizes are not reset here.
        /// </summary>
        public void _initWithOption(ILegendItem2 option)
        {
            _data._applyOption(option);
        }

        /// <summary>
        /// Yields null when the data has no legend item option, which GetLabelStyle then passes as
        /// its last, item-level layer.
        /// </summary>
        public TextStyleOption _textStyle()
        {
            if (_data._getLegendItemOption() != null)
            {
                return _data._getLegendItemOption().textStyle;
            }

            return null;
        }

        public ILegendView _getLegendView()
        {
            return _owner;
        }

        /// <summary>
        /// Turns the resolved padding option into a LabelPadding, with each side that has no value
        /// set to 0. It returns null when no level defines item padding, so callers must handle a
        /// missing margin.
        /// </summary>
        public IBoundingBox _itemMargin()
        {

            var padding = GetItemPadding();
            if (padding == null)
            {
                return null;
            }
            return new LabelPadding(padding.left != null ? padding.left.value : 0d, padding.top != null ? padding.top.value : 0d, padding.right != null ? padding.right.value : 0d, padding.bottom != null ? padding.bottom.value : 0d);
        }

        /// <summary>
        /// Resolves item padding from the most specific source first: the item's legend option,
        /// then the plot area's legend option, then the chart config legend. The first non-null
        /// value wins. The order is the reverse of GetItemSpace, which checks the config first.
        /// </summary>
        private PaddingOption GetItemPadding()
        {
            var padding = _data._getIItemizedLegendDataModel()._getLegendOption().itemPadding;
            if (padding != null)
            {
                return padding;
            }
            var plotArea = _owner._getPlotAreaView();
            var plotAreaLegend = plotArea._getDefinition()._plotAreaOption.legend;
            padding = plotAreaLegend != null ? plotAreaLegend.itemPadding : null;
            if (padding != null)
            {
                return padding;
            }
            var configLegend = plotArea._getDefinition()._getDvConfigOption().legend;
            padding = configLegend != null ? configLegend.itemPadding : null;
            if (padding != null)
            {
                return padding;
            }
            return null;

        }

        /// <summary>
        /// Read from the label view, and used by measure and layout to decide whether the label
        /// width must leave room for the symbol.
        /// </summary>
        public TextOverflow _textOverflow()
        {

            return _getLabelView()._textOverflow();
        }

        /// <summary>
        /// A point is tested only at this item's z level and only inside its layout rectangle. The
        /// label is tried first and then the symbol, so a hit on either child returns that child's
        /// result. Otherwise a legend-item point element for this item is built. When a filter is
        /// given and rejects it, the result is null; with no filter it is always returned.
        /// </summary>
        public IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
        {
            if (_zLevel != zLevel)
            {
                return null;
            }
            IHitTestResult result = null;
            IRectangle bounds = _rectangle();
            if (bounds != null)
            {
                if (bounds.contains(point))
                {
                    ILegendItemLabelView label = _getLabelView();
                    if (label != null)
                    {
                        result = label._hitTest(point, zLevel, filter);
                        if (result != null)
                        {
                            return result;
                        }
                    }
                    ILegendSymbolView symbol = symbolView;
                    if (symbol != null)
                    {
                        result = symbol._hitTest(point, zLevel, filter);
                        if (result != null)
                        {
                            return result;
                        }
                    }
                    result = new ChartPointElement(point, this, this, ElementType.LegendItem, null);
                    if (filter != null)
                    {
                        if ((filter == null || !filter.predicate(result)))
                        {
                            return null;
                        }
                    }
                    return result;
                }
            }
            return null;
        }

        /// <summary>
        /// Sizes the entry for the space offered and stores the result for LayoutContent. Example
        /// with the label on the right, a 60x14 label, a 12x12 symbol and item space s: the width
        /// is 72 + s and the height is 14. Either value is then clamped to the available size.
        /// </summary>
        public IMeasureResult _measure(IChartRenderer renderer, ISize available)
        {
            // The padding is built from four zeros, so the padding adjustments below keep the
            // arithmetic in place without changing the sizes.
            var padding = PaddingBuilder._buildPadding(0d, 0d, 0d, 0d);
            var paddingLeft = padding.left != null ? padding.left.value : 0d;
            var paddingTop = padding.top != null ? padding.top.value : 0d;
            var paddingRight = padding.right != null ? padding.right.value : 0d;
            var paddingBottom = padding.bottom != null ? padding.bottom.value : 0d;
            // This outer transform is restored at the end, so the filtered-out style update and
            // the nested measuring below leave no renderer state behind.
            renderer.beginTransform();
            UpdateFilteredOutStyle(renderer);
            // Cloned so shrinking it for padding does not change the caller's size object.
            available = available.clone();
            available.width -= paddingLeft + paddingRight;
            available.height -= paddingTop + paddingBottom;
            var total = GeometryFactory.buildSize(0d, 0d);
            ISize labelSize = GeometryFactory.buildSize(0d, 0d);
            // The symbol is measured with the label styles applied, inside its own transform, so
            // it sees the same text settings as the label.
            renderer.beginTransform();
            ApplyAllStyles(renderer);
            var symbolMeasured = _calculateSymbolSize(renderer);
            renderer.restoreTransform();
            // With no overflow handling the label gets the full space. With side positions and
            // overflow handling, the label is measured in the space left after the symbol width
            // and the item gap, so any wrapping or truncation happens inside that narrower width.
            if (((int)(_textOverflow())) == (int)(TextOverflow.None))
            {
                labelSize = MeasureLabel(labelView, renderer, available);
            }
            else
            {
                var reduced = available.clone();
                if (((int)(_owner._labelPosition())) == (int)(Position.Right) || ((int)(_owner._labelPosition())) == (int)(Position.Left))
                {
                    reduced.width -= symbolMeasured.width + GetItemSpace();
                }
                labelSize = MeasureLabel(labelView, renderer, reduced);
            }
            // Side positions add the widths and take the larger height. Top and bottom take the
            // larger width and add the heights. Any other position leaves the total at zero.
            var labelPosition = _owner._labelPosition();
            switch (labelPosition)
            {
                case Position.Left:
                    total.width += labelSize.width + symbolMeasured.width + GetItemSpace();
                    total.height += symbolMeasured.height > labelSize.height ? symbolMeasured.height : labelSize.height;
                    break;
                case Position.Right:
                    total.width += labelSize.width + symbolMeasured.width + GetItemSpace();
                    total.height += symbolMeasured.height > labelSize.height ? symbolMeasured.height : labelSize.height;
                    break;
                case Position.Top:
                    total.width += labelSize.width > symbolMeasured.width ? labelSize.width : symbolMeasured.width;
                    total.height += symbolMeasured.height + labelSize.height + GetItemSpace();
                    break;
                case Position.Bottom:
                    total.width += labelSize.width > symbolMeasured.width ? labelSize.width : symbolMeasured.width;
                    total.height += symbolMeasured.height + labelSize.height + GetItemSpace();
                    break;
            }

            total.width += paddingLeft + paddingRight;
            total.height += paddingTop + paddingBottom;
            if (total.width > available.width)
            {
                total.width = available.width;
            }
            if (total.height > available.height)
            {
                total.height = available.height;
            }
            renderer.restoreTransform();
            // Clones are stored so later changes to the returned result do not affect the values
            // LayoutContent reads.
            itemSize = total.clone();
            symbolSize = symbolMeasured.clone();
            return new MeasureResult(total);
        }

        /// <summary>
        /// Must follow _measure, because LayoutContent reads symbolSize, which only _measure sets.
        /// </summary>
        public void _layout(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            LayoutContent(renderer, bounds, context);
        }

        private void _updateRectangle(IRectangle value)
        {
            rectangle = value;
        }

        private IShape BuildShape()
        {
            // The rectangle stores its center, so the shape is built from the center point with
            // zero rotation.
            return new RotatedRectangle(rectangle.center.x, rectangle.center.y, rectangle.width, rectangle.height, 0d);
        }

        protected override string GetGroupName()
        {
            return "LegendItem";
        }

        public ILegendItemLabelView _getLabelView()
        {
            return labelView;
        }

        /// <summary>
        /// Always zero padding, so the content rectangle in LayoutContent equals the bounds it is
        /// given.
        /// </summary>
        private PaddingOption GetContentPadding()
        {
            return PaddingBuilder._buildPadding(0d, 0d, 0d, 0d);
        }

        /// <summary>
        /// Layers text styles onto one fresh style in a fixed order: config text style, plot area
        /// text style, config legend text style, plot area legend text style, the owner legend's
        /// option, and finally the item's own text style. Each layer is applied over the previous
        /// ones, and the legend-level layers are skipped when absent.
        /// </summary>
        private IStyle2 GetLabelStyle()
        {
            if (labelStyle == null)
            {
                labelStyle = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
                var plotArea = _owner._getPlotAreaView();
                var definition = plotArea._getDefinition();
                var config = definition._getDvConfigOption();
                ChartStyleConverter._applyTextStyleOption(labelStyle, config.textStyle);
                ChartStyleConverter._applyTextStyleOption(labelStyle, definition._plotAreaOption.textStyle);
                var configLegend = config.legend;
                if (configLegend != null)
                {
                    if (configLegend.textStyle != null)
                    {
                        ChartStyleConverter._applyTextStyleOption(labelStyle, configLegend.textStyle);
                    }
                }
                var plotAreaLegend = definition._plotAreaOption.legend;
                if (plotAreaLegend != null)
                {
                    if (plotAreaLegend.textStyle != null)
                    {
                        ChartStyleConverter._applyTextStyleOption(labelStyle, plotAreaLegend.textStyle);
                    }
                }
                ChartStyleConverter._applyTextStyleOption(labelStyle, _owner._option.textStyle);
                ChartStyleConverter._applyTextStyleOption(labelStyle, _textStyle());
            }

            return labelStyle;
        }

        /// <summary>
        /// Looks up the gap between symbol and label from the chart config legend first, then the
        /// plot area legend, then the item's legend option. It falls back to a shared default
        /// constant when none is set.
        /// </summary>
        protected virtual double GetItemSpace()
        {
            var configLegend = _owner._getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
            if (configLegend != null)
            {
                if (configLegend.itemSpace != null)
                {
                    return configLegend.itemSpace.value;
                }
            }
            var plotAreaLegend = _owner._getPlotAreaView()._getDefinition()._plotAreaOption.legend;
            if (plotAreaLegend != null)
            {
                if (plotAreaLegend.itemSpace != null)
                {
                    return plotAreaLegend.itemSpace.value;
                }
            }
            if (_data._getIItemizedLegendDataModel()._getLegendOption().itemSpace != null)
            {
                return _data._getIItemizedLegendDataModel()._getLegendOption().itemSpace.value;
            }
            return EmbeddedArrays.GetDouble(24);
        }

        /// <summary>
        /// Runs inside its own transform so the styles applied for measuring do not leak into the
        /// caller's renderer state.
        /// </summary>
        private ISize MeasureLabel(ILegendItemLabelView label, IChartRenderer renderer, ISize available)
        {
            renderer.beginTransform();
            ApplyAllStyles(renderer);

            var measured = label._measure(renderer, available).Size;
            // An empty label, measured at 0x0, still takes a row height, taken from measuring a
            // fixed sample string, so entries without text keep the same height as others. The
            // width stays 0.
            if (measured.width == 0 && measured.height == 0)
            {
                var lineSize = renderer.measureSingleLineString("__n48cffcfe6bf97cd97ee16bf9");
                var lineHeight = MathHelper.huv(lineSize.width, lineSize.height);
                measured.height = lineHeight;
            }
            renderer.restoreTransform();

            return measured;
        }


        /// <summary>
        /// Places the symbol and label inside the bounds for the owner's label position and records
        /// the entry's resulting rectangle for hit testing.
        /// </summary>
        protected void LayoutContent(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            renderer.beginTransform();
            var padding = GetContentPadding();
            var paddingLeft = padding.left != null ? padding.left.value : 0d;
            var paddingTop = padding.top != null ? padding.top.value : 0d;
            var paddingRight = padding.right != null ? padding.right.value : 0d;
            var paddingBottom = padding.bottom != null ? padding.bottom.value : 0d;
            var content = GeometryFactory.buildRectangle(bounds.left + paddingLeft, bounds.top + paddingTop, bounds.width - paddingLeft - paddingRight, bounds.height - paddingTop - paddingBottom);
            ISize labelSize = GeometryFactory.buildSize(0d, 0d);
            // This is the same object stored in symbolSize, so the width or height written below
            // from the legend symbol size also changes the stored measurement.
            ISize symbolMeasured = symbolSize;
            // The label is measured again here against the laid-out content size, not the
            // measure-time available size, using the same overflow rule as _measure.
            if (((int)(_textOverflow())) == (int)(TextOverflow.None))
            {
                labelSize = MeasureLabel(labelView, renderer, content.size);
            }
            else
            {
                var reduced = content.clone();
                if (((int)(_owner._labelPosition())) == (int)(Position.Right) || ((int)(_owner._labelPosition())) == (int)(Position.Left))
                {
                    reduced.width -= symbolMeasured.width + GetItemSpace();
                }
                labelSize = MeasureLabel(labelView, renderer, reduced.size);
            }
            var legendSymbolSize = context._legendSymbolSize;
            var labelPosition = _owner._labelPosition();
            switch (labelPosition)
            {
                // The label is on the left and the symbol sits flush with the right edge. In a
                // horizontal legend the row takes the full content height. Otherwise the symbol
                // width is taken from the shared legend symbol size when it is given, so symbols
                // line up across rows. Both parts are offset vertically by the row height minus
                // their own height, divided by a shared constant.
                case Position.Left:
                    {
                        var rowHeight = MathHelper.huv(labelSize.height, symbolMeasured.height);
                        if (((int)(_owner._orientation())) != (int)(Orientation.Horizontal))
                        {
                            if (legendSymbolSize != null)
                            {
                                symbolMeasured.width = legendSymbolSize.width;
                            }
                        }
                        else
                        {
                            rowHeight = content.height;
                        }
                        var symbolRect = GeometryFactory.buildRectangle(content.right - symbolMeasured.width, content.top + (rowHeight - symbolMeasured.height) / EmbeddedArrays.GetDouble(24), symbolMeasured.width, symbolMeasured.height);
                        symbolView._layout(renderer, symbolRect, context);
                        var labelRect = GeometryFactory.buildRectangle(content.left, content.top + (rowHeight - labelSize.height) / EmbeddedArrays.GetDouble(24), labelSize.width, labelSize.height);
                        LayoutLabel(renderer, context, labelRect);
                        // Only the height changes here; the recorded rectangle keeps the full
                        // bounds width and becomes the row height plus the vertical padding.
                        _updateRectangle(GeometryFactory.buildRectangle(bounds.left, bounds.top, bounds.width, rowHeight + paddingTop + paddingBottom));
                        break;
                    }
                // Same as the left case, but mirrored: the symbol sits at the left edge and the
                // label starts after the symbol width plus the item gap.
                case Position.Right:
                    {
                        var rowHeight = MathHelper.huv(labelSize.height, symbolMeasured.height);
                        if (((int)(_owner._orientation())) != (int)(Orientation.Horizontal))
                        {
                            if (legendSymbolSize != null)
                            {
                                symbolMeasured.width = legendSymbolSize.width;
                            }
                        }
                        else
                        {
                            rowHeight = content.height;
                        }
                        var symbolRect = GeometryFactory.buildRectangle(content.left, content.top + (rowHeight - symbolMeasured.height) / EmbeddedArrays.GetDouble(24), symbolMeasured.width, symbolMeasured.height);
                        symbolView._layout(renderer, symbolRect, context);
                        var labelRect = GeometryFactory.buildRectangle(content.left + symbolMeasured.width + GetItemSpace(), content.top + (rowHeight - labelSize.height) / EmbeddedArrays.GetDouble(24), labelSize.width, labelSize.height);
                        LayoutLabel(renderer, context, labelRect);
                        _updateRectangle(GeometryFactory.buildRectangle(bounds.left, bounds.top, bounds.width, rowHeight + paddingTop + paddingBottom));
                        break;
                    }
                // The label sits above the symbol, which starts below the label height plus the
                // item gap. In a horizontal legend the symbol height is taken from the shared
                // legend symbol size when it is given. Otherwise the column takes the full content
                // width. Both parts are centered horizontally with the shared constant.
                case Position.Top:
                    {
                        var columnWidth = MathHelper.huv(labelSize.width, symbolMeasured.width);
                        if (((int)(_owner._orientation())) == (int)(Orientation.Horizontal))
                        {
                            if (legendSymbolSize != null)
                            {
                                symbolMeasured.height = legendSymbolSize.height;
                            }
                        }
                        else
                        {
                            columnWidth = content.width;
                        }
                        var symbolRect = GeometryFactory.buildRectangle(content.left + (columnWidth - symbolMeasured.width) / EmbeddedArrays.GetDouble(24), content.top + labelSize.height + GetItemSpace(), symbolMeasured.width, symbolMeasured.height);
                        symbolView._layout(renderer, symbolRect, context);
                        var labelRect = GeometryFactory.buildRectangle(content.left + (columnWidth - labelSize.width) / EmbeddedArrays.GetDouble(24), content.top, labelSize.width, labelSize.height);
                        LayoutLabel(renderer, context, labelRect);
                        // The recorded size is the column width by the symbol, label and gap
                        // heights plus padding, so it can be narrower than the bounds, unlike the
                        // side cases.
                        _updateRectangle(GeometryFactory.buildRectangle(bounds.left, bounds.top, columnWidth + paddingLeft + paddingRight, symbolMeasured.height + labelSize.height + GetItemSpace() + paddingTop + paddingBottom));
                        break;
                    }
                // Same as the top case, but with the symbol first at the content top and the label
                // below it after the item gap.
                case Position.Bottom:
                    {
                        var columnWidth = MathHelper.huv(labelSize.width, symbolMeasured.width);
                        if (((int)(_owner._orientation())) == (int)(Orientation.Horizontal))
                        {
                            if (legendSymbolSize != null)
                            {
                                symbolMeasured.height = legendSymbolSize.height;
                            }
                        }
                        else
                        {
                            columnWidth = content.width;
                        }
                        var symbolRect = GeometryFactory.buildRectangle(content.left + (columnWidth - symbolMeasured.width) / EmbeddedArrays.GetDouble(24), content.top, symbolMeasured.width, symbolMeasured.height);
                        symbolView._layout(renderer, symbolRect, context);
                        var labelRect = GeometryFactory.buildRectangle(content.left + (columnWidth - labelSize.width) / EmbeddedArrays.GetDouble(24), content.top + symbolMeasured.height + GetItemSpace(), labelSize.width, labelSize.height);
                        LayoutLabel(renderer, context, labelRect);
                        _updateRectangle(GeometryFactory.buildRectangle(bounds.left, bounds.top, columnWidth + paddingLeft + paddingRight, symbolMeasured.height + labelSize.height + GetItemSpace() + paddingTop + paddingBottom));
                        break;
                    }
            }
            renderer.restoreTransform();
        }

        private void LayoutLabel(IChartRenderer renderer, IRenderContext context, IRectangle bounds)
        {
            labelView._layout(renderer, bounds, context);
        }

        /// <summary>
        /// Draws the label first and the symbol second, so the symbol is painted over the label
        /// where they overlap.
        /// </summary>
        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer renderer, IRenderContext context)
        {
            RenderLabel(renderer, context);
            RenderSymbol(renderer, context);
        }

        private void RenderLabel(IChartRenderer renderer, IRenderContext context)
        {
            labelView._render(renderer, context);
        }

        /// <summary>
        /// The styles are cleared inside the symbol's transform, before it is restored, so symbol
        /// styling does not carry over to later drawing.
        /// </summary>
        private void RenderSymbol(IChartRenderer renderer, IRenderContext context)
        {
            var symbol = symbolView;
            if (symbol != null)
            {
                renderer.beginTransform();
                symbol._render(renderer, context);
                StyleBuilder._clearAllStyle(renderer);
                renderer.restoreTransform();
            }
        }

        /// <summary>
        /// Only builds a style when the data is filtered and none exists yet. The dimmed text fill
        /// comes from the base label style's fill, or from the renderer's current fill when the
        /// style has none, converted by ColorBuilder with a shared constant. A failed conversion
        /// (null) leaves the new style without a fill.
        /// </summary>
        private void UpdateFilteredOutStyle(IChartRenderer renderer)
        {
            if (_data._filtered)
            {
                if (filteredOutLabelStyle == null)
                {
                    filteredOutLabelStyle = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
                    var baseStyle = GetLabelStyle();

                    var dimmedFill = ColorBuilder._toStringColor(baseStyle.textFill != null ? baseStyle.textFill : renderer.textFill, EmbeddedArrays.GetDouble(27));
                    if (dimmedFill != null)
                    {
                        filteredOutLabelStyle.textFill = dimmedFill;
                    }
                }
            }
        }

        /// <summary>
        /// The filtered-out style is applied after the label style so its settings override; when
        /// the item is not filtered, null is passed instead.
        /// </summary>
        protected void ApplyAllStyles(IChartRenderer renderer)
        {
            StyleBuilder._applyAllStyle(renderer, GetLabelStyle());
            StyleBuilder._applyAllStyle(renderer, _getFilteredOutLabelStyle());
        }

        /// <summary>
        /// Starts from the symbol view's own measurement. A symbol policy chosen from the legend
        /// plugins can replace it, and any negative policy dimension falls back to the measured
        /// one. For example, a policy size of (-1, 20) with a measured 12x12 gives 12x20. With no
        /// policy, or a policy that returns null, the measured size is used unchanged.
        /// </summary>
        protected virtual ISize _calculateSymbolSize(IChartRenderer renderer)
        {
            var measured = symbolView._calculateSymbolSize(renderer);

            var pluginCollection = _owner._getPlotAreaView()._getDefinition()._pluginCollection;
            var plugins = _owner._getDefinition()._getLegendOption().plugins;
            var policy = LegendSymbolPolicyCollection._defaultBuildInLegendItemSymbolPolicyBuilders()._getLegendItemSymoblPolicy(plugins, pluginCollection);
            if (policy != null)
            {
                var policySize = policy._calculateSymbolSize();
                if (policySize != null)
                {
                    policySize.width = policySize.width < 0 ? measured.width : policySize.width;
                    policySize.height = policySize.height < 0 ? measured.height : policySize.height;
                    return policySize;
                }
            }

            return measured;
        }
    }
}
