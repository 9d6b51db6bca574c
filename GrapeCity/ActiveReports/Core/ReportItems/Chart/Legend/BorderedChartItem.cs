/*
 * Extends the bounded item with a filled, stroked border. Measuring adds a stroke allowance and
 * the margins around the content size. Layout builds a rectangle shape for the border. The inner
 * rectangle used for content is shrunk by the stroke width before the base margin inset is
 * applied. The style comes from _getStyle and is read by all three steps, so overriding it changes
 * measuring, layout and drawing together. _layout must run before drawing, because the overlay
 * draw only paints ShapeElement when layout has created one.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class BorderedChartItem<W> : BoundedChartItem<W>
        where W : IView
    {
        /// <summary>
        /// Filled in by _getStyle on first use and null until then, so read it through _getStyle
        /// rather than directly.
        /// </summary>
        protected IStyle2 Style; //fill styles
        /// <summary>
        /// Assigned only by _layout; it stays null until a layout call builds a border shape.
        /// </summary>
        protected IRectangleShape ShapeElement; // border shape

        // ctor
        public BorderedChartItem(W view)
            : base(view)
        { }

        // general interface
        public override IMeasureResult _measure(IChartRenderer renderer, ISize availableSize)
        {
            // A null size is replaced with a constant size from EmbeddedArrays before the border
            // and margins are taken off it.
            if (availableSize == null)
            {
                availableSize = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(31), EmbeddedArrays.GetDouble(31));
            }

            // The subtractions below change this clone, not the object the caller passed in.
            availableSize = availableSize.clone();

            ISize size = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0)); // size of the adorner
            double? strokeWidth = _getStyle().strokeWidth;
            // Only a positive stroke width reserves room. The same multiple of it is added to both
            // axes of the result and taken from both axes of the space left for content.
            if (strokeWidth.HasValue && strokeWidth.Value > EmbeddedArrays.GetDouble(0))
            {
                size.width += strokeWidth.Value * EmbeddedArrays.GetDouble(24);
                availableSize.width -= strokeWidth.Value * EmbeddedArrays.GetDouble(24);
                size.height += strokeWidth.Value * EmbeddedArrays.GetDouble(24);
                availableSize.height -= strokeWidth.Value * EmbeddedArrays.GetDouble(24);
            }

            PaddingOption margin = GetMargin(); // margins
            if (margin != null)
            {
                // Any missing side falls back to the same constant the adorner size starts from.
                double left = (margin.left == null) ? EmbeddedArrays.GetDouble(0) : margin.left.value;
                double top = (margin.top == null) ? EmbeddedArrays.GetDouble(0) : margin.top.value;
                double right = (margin.right == null) ? EmbeddedArrays.GetDouble(0) : margin.right.value;
                double bottom = (margin.bottom == null) ? EmbeddedArrays.GetDouble(0) : margin.bottom.value;

                size.height += top + bottom;
                size.width += left + right;
                availableSize.width -= left + right;
                availableSize.height -= top + bottom;
            }

            // Content is measured in whatever space remains, which nothing clamps, so it can go
            // negative when the border and margins exceed the available size. The returned size is
            // border plus margins plus content.
            IMeasureResult content = MeasureDefault(renderer, availableSize);
            size.width += content.Size.width;
            size.height += content.Size.height;
            return new MeasureResult(size);
        }

        // caches the default rendering rectangle, and calculates the adorner rectangle and layout.
        public override void _layout(IChartRenderer renderer, IRectangle rectangle, IRenderContext context)
        {
            // The base layout stores a clone of the rectangle and calls ComputeInnerRectangle
            // (overridden below), so LayoutRectangle already excludes the stroke before the border
            // shape is built.
            base._layout(renderer, rectangle, context);

            // build border shape
            IStyle2 style = _getStyle();
            // No border shape is built when the fill is transparent and the stroke width is
            // missing or not positive, since such a border would paint nothing.
            if (ColorBuilder._isTransparent(style.fill))
            {
                double? strokeWidth = style.strokeWidth;
                if (!(strokeWidth.HasValue && strokeWidth.Value > EmbeddedArrays.GetDouble(0)))
                {
                    return;
                }
            }

            // This is reached with an opaque fill and possibly no stroke width. A missing
            // strokeWidth is then taken as zero.
            double width = style.strokeWidth.GetValueOrDefault();
            // The shape is moved in by the stroke width divided by the same factor used in
            // _measure, and made smaller by the full stroke width on each axis.
            ShapeElement = new RectangleShape(rectangle.left + width / EmbeddedArrays.GetDouble(24), rectangle.top + width / EmbeddedArrays.GetDouble(24), rectangle.width - width, rectangle.height - width, style, null, null);
        }

        // gets the layout rect
        protected override IRectangle ComputeInnerRectangle(IChartRenderer renderer, IRectangle rectangle)
        {
            double? strokeWidth = _getStyle().strokeWidth;
            IRectangle inner = rectangle.clone();
            if (strokeWidth.HasValue && strokeWidth.Value > EmbeddedArrays.GetDouble(0))
            {
                // The stroke inflation is applied first; the base method then insets the result by
                // the margins.
                inner.inflate(-strokeWidth.Value, -strokeWidth.Value);
            }

            return base.ComputeInnerRectangle(renderer, inner);
        }

        // draws the adorner outline etc.
        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer renderer, IRenderContext context)
        {
            // Null when _layout has not run yet or skipped building the shape.
            if (ShapeElement == null)
            {
                return;
            }

            ShapeElement.Draw(renderer);
        }

        // fill styles
        protected virtual IStyle2 _getStyle()
        {
            if (Style == null)
            {
                // The default style has no fill colour and the chart's default border stroke
                // style. It is built once and reused on later calls.
                Style = StyleBuilder._buildStyle(default(double?), null, default(double?), null, default(double?), null, default(bool?));
                StyleBuilder._applyFill(Style, ChartColor._none());
                StyleBuilder._applyStrokeStyle(Style, ChartDefaults._defaultBorderStyle());
            }

            return Style;
        }
    }
}
