namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    // Base adorner class; implements general adorner interface.
    internal abstract class BoundedChartItem<W> : ChartElementBase2<W>, IBoundable, IView, IInterfaceQueryable, IMeasurable, ILayoutable
        where W : IView
    {
        private IRectangle boundingRectangle; // bounding rectangle
        protected IRectangle LayoutRectangle; // adorner rectangle

        // ctor
        public BoundedChartItem(W view)
            : base(view)
        {
            boundingRectangle = RectangleValue.ReadOnlyRect;
            LayoutRectangle = RectangleValue.ReadOnlyRect;
        }

        // gets the adorner margins. if not null, the rectangle of the adorner will be inflated by the specified margins.
        protected virtual PaddingOption GetMargin()
        {
            return null;
        }

        // general adorner interface
        public virtual IMeasureResult _measure(IChartRenderer renderer, ISize availableSize)
        {
            if (availableSize == null)
            {
                // With no available size, both dimensions fall back to the same value from
                // EmbeddedArrays, so a null argument is allowed.
                availableSize = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(31), EmbeddedArrays.GetDouble(31));
            }

            // The clone lets the margin subtraction below shrink a private copy, so the caller's
            // size object is left unchanged.
            availableSize = availableSize.clone();

            ISize size = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0)); // size of the adorner
            PaddingOption margin = GetMargin(); // margins
            if (margin != null)
            {
                // A missing side counts as the EmbeddedArrays default, so a margin may set only
                // some sides.
                double left = (margin.left == null) ? EmbeddedArrays.GetDouble(0) : margin.left.value;
                double top = (margin.top == null) ? EmbeddedArrays.GetDouble(0) : margin.top.value;
                double right = (margin.right == null) ? EmbeddedArrays.GetDouble(0) : margin.right.value;
                double bottom = (margin.bottom == null) ? EmbeddedArrays.GetDouble(0) : margin.bottom.value;

                // Margins count twice: they are added to the result and taken from the space left
                // for content. For example, left 5 and right 3 add 8 to the width and leave 8 less
                // for the content.
                availableSize.width -= left + right;
                size.width += left + right;
                size.height += top + bottom;
                availableSize.height -= top + bottom;
            }

            // Content is measured only after the margins are removed, and its size is then added
            // on top of them.
            IMeasureResult content = MeasureDefault(renderer, availableSize);
            size.height += content.Size.height;
            size.width += content.Size.width;
            return new MeasureResult(size);
        }

        // by default, the content is measured as empty.
        protected virtual IMeasureResult MeasureDefault(IChartRenderer renderer, ISize availableSize)
        {
            return new MeasureResult(GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0)));
        }

        // caches the rendering rectangle, and calculates the adorner rectangle and layout.
        public virtual void _layout(IChartRenderer renderer, IRectangle rectangle, IRenderContext context)
        {
            // The rectangle is stored before layout runs, so _getRectangle and _isVisible see it
            // even if a subclass's ApplyLayout fails.
            _setRectangle(rectangle);
            ApplyLayout(renderer, rectangle, context);
        }

        // layouts within the adorner rectangle.
        protected virtual void ApplyLayout(IChartRenderer renderer, IRectangle rectangle, IRenderContext context)
        {
            // LayoutRectangle keeps the inner rectangle for RenderOverlay, so rendering depends on
            // _layout having run first.
            LayoutRectangle = ComputeInnerRectangle(renderer, rectangle);
            OnLayoutComplete(renderer, LayoutRectangle, context);
        }

        // layout
        //
        // renderer : the renderer
        // rectangle : the rectangle to layout
        // context : the rendering context
        protected virtual void OnLayoutComplete(IChartRenderer renderer, IRectangle rectangle, IRenderContext context)
        {
        }

        // renders the adorner
        protected override void RenderOverlay(IChartRenderer renderer, IRenderContext context)
        {
            // Content draws into the inner rectangle from the last layout, not into the full
            // bounding rectangle.
            RenderContent(renderer, LayoutRectangle, context);
        }

        // renders within the rendering rectangle
        protected virtual void RenderContent(IChartRenderer renderer, IRectangle rectangle, IRenderContext context)
        {
        }

        // gets the layout rect
        protected virtual IRectangle ComputeInnerRectangle(IChartRenderer renderer, IRectangle rectangle)
        {
            PaddingOption margin = GetMargin();
            if (margin == null)
            {
                // With no margin the same instance is returned, not a copy.
                return rectangle;
            }

            double left = (margin.left == null) ? EmbeddedArrays.GetDouble(0) : margin.left.value;
            double top = (margin.top == null) ? EmbeddedArrays.GetDouble(0) : margin.top.value;
            double right = (margin.right == null) ? EmbeddedArrays.GetDouble(0) : margin.right.value;
            double bottom = (margin.bottom == null) ? EmbeddedArrays.GetDouble(0) : margin.bottom.value;

            // Width and height are not clamped. If the margins exceed the size, the result can be
            // negative, and the caller has to handle it.
            return GeometryFactory.buildRectangle(rectangle.left + left, rectangle.top + top, rectangle.width - left - right, rectangle.height - top - bottom);
        }

        // gets the adorner rectangle.
        public IRectangle _getRectangle()
        {
            return boundingRectangle;
        }

        // sets the adorner rectangle.
        public void _setRectangle(IRectangle rectangle)
        {
            // A clone is kept, so later changes to the caller's rectangle do not move this item.
            boundingRectangle = rectangle.clone();
        }

        // gets the adorner location(s) associated with the markup at the coord.
        public virtual IHitTestResult _hitTest(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter)
        {
            return null;
        }

        // not visible when the rectangle has no width or no height.
        public override bool _isVisible()
        {
            // Before any layout this is RectangleValue.ReadOnlyRect, which the constructor set.
            IRectangle rectangle = _getRectangle();
            if (rectangle.width <= EmbeddedArrays.GetDouble(0))
            {
                return false;
            }

            if (rectangle.height <= EmbeddedArrays.GetDouble(0))
            {
                return false;
            }

            // Both size checks must pass before the base visibility rule is consulted.
            return base._isVisible();
        }
    }
}
