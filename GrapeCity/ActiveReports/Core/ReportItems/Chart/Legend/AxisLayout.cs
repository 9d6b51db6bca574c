/*
 * Lays out a stack of parallel horizontal axes, one above another, together with each axis's
 * title, inside a chart's bounds. LayoutCore collects the AxisView2 instances from the view and
 * calls ComputeContentRectangle to shrink the bounds to a content rectangle. That shrink reserves
 * room for the first and last axis titles, label overflow at both ends and the title column, and
 * then re-measures axes and titles against the final spacing. LayoutCore then splits the content
 * height evenly and lays out each axis and its title band. Whatever the coordinate-system hook
 * returns is passed to LayoutCore as the view.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisLayout : AxisLayoutBase
    {
        /// <summary>
        /// Distance between neighbouring axis lines: the content height divided into count - 1
        /// gaps. For example, height 300 with 4 axes gives 100. LayoutCore returns early for fewer
        /// than two axes, so the divisor is never zero on that path.
        /// </summary>
        private double GetAxisSpacing(IRectangle rectangle, List<AxisView2> axes)
        {
            return rectangle.height / (axes.Count - 1);
        }

        /// <summary>
        /// Starts from a clone of bounds, so the caller's bounds are not modified. The vertical
        /// trim comes first and sets the spacing, then the horizontal trim from titles and label
        /// overflow, then the margin or minimum size. It ends by re-measuring axes and titles with
        /// the final geometry.
        /// </summary>
        private IRectangle ComputeContentRectangle(IRectangle bounds, IChartRenderer renderer, List<AxisView2> axes, TitlePosition titlePosition, double titleGap, IRectangle marginRectangle, ISize minSize)
        {
            int count = axes.Count;
            // The first and last axes are measured at full bounds only to learn how much vertical
            // room their titles, labels and lines need above the first axis and below the last.
            IAxisSizeMeasure firstMeasure = ArrayExtensions.Get<AxisView2>(axes, 0)._measure(renderer, GeometryFactory.buildSize(bounds.width, bounds.height));
            IAxisSizeMeasure lastMeasure = ArrayExtensions.Get<AxisView2>(axes, count - 1)._measure(renderer, GeometryFactory.buildSize(bounds.width, bounds.height));
            IRectangle content = bounds.clone();
            double topSpace = firstMeasure._titleSize.height / EmbeddedArrays.GetDouble(24);
            double bottomSpace = MathHelper.huv(lastMeasure._titleSize.height / EmbeddedArrays.GetDouble(24), lastMeasure._lablesSize.height + lastMeasure._linesSize.height);
            content.top += topSpace;
            content.height -= topSpace;
            content.height -= bottomSpace;
            double minHeight = bounds.height * EmbeddedArrays.GetDouble(39);
            // Keeps a minimum content height. For example, if the minimum were 120 and content
            // were 100, the missing height would be 20. With 15 free below, the top moves up 5;
            // with 25 free below, the rectangle only grows downward.
            if (content.height < minHeight)
            {
                double missingHeight = minHeight - content.height;
                double spaceBelow = bounds.bottom - content.bottom;
                content.height = minHeight;
                if (!(spaceBelow > missingHeight))
                    content.top -= missingHeight - spaceBelow;
            }

            double spacing = GetAxisSpacing(content, axes);
            double titleWidth = 0;
            double startOverflow = 0;
            double endOverflow = 0;
            for (int index = 0; index < count; index += 1)
            {
                AxisView2 axis = ArrayExtensions.Get<AxisView2>(axes, index);
                // Each axis is measured with its band height: spacing for most axes, but the space
                // left below the content for the last one.
                double axisHeight = index == count - 1 ? bounds.bottom - content.bottom : spacing;
                IAxisSizeMeasure measure = axis._measure(renderer, GeometryFactory.buildSize(bounds.width, axisHeight));
                ITitleView titleView = axis._titleView();
                if (titleView != null)
                {
                    if (index == 0)
                    {
                        // The first title gets the strip from bounds.top to content.top plus a
                        // fraction of the spacing. LayoutCore gives it the same band, so the
                        // measured width matches the laid-out height.
                        ISize available = GeometryFactory.buildSize(bounds.width, content.top - bounds.top + spacing / EmbeddedArrays.GetDouble(24));
                        IMeasureResult result = titleView._measure(renderer, available);
                        titleWidth = MathHelper.huv(titleWidth, result.Size.width);
                    }
                    else if (index == count - 1)
                    {
                        ISize available = GeometryFactory.buildSize(bounds.width, bounds.bottom - content.bottom + spacing / EmbeddedArrays.GetDouble(24));
                        IMeasureResult result = titleView._measure(renderer, available);
                        titleWidth = MathHelper.huv(titleWidth, result.Size.width);
                    }
                    else
                    {
                        // Middle titles reuse the title size from the axis measure, which was
                        // taken with the spacing as height.
                        titleWidth = MathHelper.huv(titleWidth, measure._titleSize.width);
                    }
                }
                List<IAxisPart> labelViews = axis._majorTickLabelViews();
                int labelCount = labelViews.Count;
                System.Nullable<AxisPosition> labelPosition = axis._labels();
                if (labelCount > 0)
                {
                    // The nullable position is compared with the enum's default value, so a null
                    // label position also enters this branch.
                    if (labelPosition != default(AxisPosition))
                    {
                        double angle = axis._getCorrectAngle().HasValue ? axis._getCorrectAngle().Value : 0;
                        bool reversed = axis._scaleModel._getReversed();
                        bool outside = (int)labelPosition.GetValueOrDefault() != 2 && (int)axis._position() == 1;
                        // On a reversed scale the last label sits at the start of the axis, so
                        // start and end labels are swapped.
                        IAxisPart startLabel = reversed ? ArrayExtensions.Get<IAxisPart>(labelViews, labelCount - 1) : ArrayExtensions.Get<IAxisPart>(labelViews, 0);
                        IAxisPart endLabel = reversed ? ArrayExtensions.Get<IAxisPart>(labelViews, 0) : ArrayExtensions.Get<IAxisPart>(labelViews, labelCount - 1);
                        ISize startSize = axis._measureLabelSize(renderer, GeometryFactory.buildSize(bounds.width, axisHeight), startLabel);
                        ISize endSize = axis._measureLabelSize(renderer, GeometryFactory.buildSize(bounds.width, axisHeight), endLabel);
                        // Overflow past each end of the axis is taken from the label width when
                        // the angle is zero and from the height in the second range. Otherwise it
                        // is a sine or cosine projection whose choice depends on whether the
                        // angle's sign matches outside. Each result is folded into the running
                        // values through MathHelper.huv across all axes.
                        if (angle == 0)
                        {
                            startOverflow = MathHelper.huv(startOverflow, startSize.width / EmbeddedArrays.GetDouble(24));
                            endOverflow = MathHelper.huv(endOverflow, endSize.width / EmbeddedArrays.GetDouble(24));
                        }
                        else if (angle >= EmbeddedArrays.GetDouble(17) || angle <= EmbeddedArrays.GetDouble(88))
                        {
                            startOverflow = MathHelper.huv(startOverflow, startSize.height / EmbeddedArrays.GetDouble(24));
                            endOverflow = MathHelper.huv(endOverflow, endSize.height / EmbeddedArrays.GetDouble(24));
                        }
                        else
                        {
                            startOverflow = MathHelper.huv(startOverflow, angle > 0 == outside ? MathHelper.sin(HashHelper._degreeToRadian(MathHelper.abs(angle))) * startSize.height : MathHelper.cos(HashHelper._degreeToRadian(MathHelper.abs(angle))) * startSize.width);
                            endOverflow = MathHelper.huv(endOverflow, angle > 0 == outside ? MathHelper.cos(HashHelper._degreeToRadian(MathHelper.abs(angle))) * endSize.width : MathHelper.sin(HashHelper._degreeToRadian(MathHelper.abs(angle))) * endSize.height);
                        }
                    }
                }
            }

            double titleMargin = EmbeddedArrays.GetDouble(89);
            double minWidth = bounds.width * EmbeddedArrays.GetDouble(39);
            // The default title position reserves the title column on the left and the end-label
            // overflow on the right. Value 1 mirrors this. Any other value leaves the width
            // untouched.
            if (titlePosition == default(TitlePosition))
            {
                double leftSpace = titleWidth + titleMargin;
                content.left += leftSpace;
                content.width -= leftSpace;
                double rightSpace = endOverflow;
                content.width -= rightSpace;
                if (content.width < minWidth)
                {
                    double missingWidth = minWidth - content.width;
                    content.width = minWidth;
                    // After forcing the minimum width, the left edge is moved back by the
                    // shortfall, combined with bounds.left through MathHelper.huv.
                    content.left = MathHelper.huv(bounds.left, content.left - missingWidth);
                }
            }
            else if ((int)titlePosition == 1)
            {
                double leftSpace = startOverflow;
                double rightSpace = titleWidth + titleMargin;
                content.left += leftSpace;
                content.width -= leftSpace;
                content.width -= rightSpace;
                if (content.width < minWidth)
                {
                    content.width = minWidth;
                    // Here the rectangle grows to the right, so it is shifted left only by the
                    // part that now sticks out past bounds.right.
                    if (content.right > bounds.right)
                    {
                        double overflow = content.right - bounds.right;
                        content.left -= overflow;
                    }
                }
            }

            // A plot margin rectangle takes precedence; when one is set, the minimum size is not
            // applied.
            if (marginRectangle != null)
            {
                __n896a07f308ca0082cabd7083(content, marginRectangle);
            }
            else if (minSize != null)
            {
                ApplyMinSize(content, minSize, bounds);
            }

            double finalSpacing = GetAxisSpacing(content, axes);
            // Axes were measured with the earlier spacing. They are measured again only when the
            // margin or minimum size changed the height enough to alter the spacing.
            if (finalSpacing != spacing)
            {
                for (int index = 0; index < count; index += 1)
                {
                    AxisView2 axis = ArrayExtensions.Get<AxisView2>(axes, index);
                    double axisHeight = index == count - 1 ? bounds.bottom - content.bottom : finalSpacing;
                    axis._measure(renderer, GeometryFactory.buildSize(bounds.width, axisHeight));
                }
            }
            for (int index = 0; index < count; index += 1)
            {
                ITitleView titleView = ArrayExtensions.Get<AxisView2>(axes, index)._titleView();
                if (titleView != null)
                {
                    // The title width is the gap between content and bounds on the title side,
                    // minus titleGap. This is the same width LayoutCore later gives the title
                    // rectangle.
                    double availableWidth = titlePosition == default(TitlePosition) ? content.left - bounds.left - titleGap : bounds.right - content.right - titleGap;
                    if (index == 0)
                    {
                        titleView._measure(renderer, GeometryFactory.buildSize(availableWidth, content.top - bounds.top + finalSpacing / EmbeddedArrays.GetDouble(24)));
                    }
                    else if (index == count - 1)
                    {
                        titleView._measure(renderer, GeometryFactory.buildSize(availableWidth, bounds.bottom - content.bottom + finalSpacing / EmbeddedArrays.GetDouble(24)));
                    }
                    else
                    {
                        titleView._measure(renderer, GeometryFactory.buildSize(availableWidth, finalSpacing));
                    }
                }
            }
            return content;
        }

        /// <summary>
        /// Enlarges the rectangle in place to minSize. Width grows to the right when the room to
        /// bounds.right allows it; otherwise the left edge moves left by the remainder. For
        /// example, width 80, minimum 100 and 5 free on the right move the left edge by 15. Height
        /// grows with the top moved up, combined with bounds.top through MathHelper.huv.
        /// </summary>
        private void ApplyMinSize(IRectangle rectangle, ISize minSize, IRectangle bounds)
        {
            double minWidth = minSize.width;
            if (rectangle.width < minWidth)
            {
                double missingWidth = minWidth - rectangle.width;
                double spaceRight = bounds.right - rectangle.right;
                if (spaceRight >= missingWidth)
                {
                    rectangle.width += missingWidth;
                }
                else
                {
                    rectangle.left = rectangle.left - (missingWidth - spaceRight);
                    rectangle.width += missingWidth;
                }
            }
            double minHeight = minSize.height;
            if (rectangle.height < minHeight)
            {
                double missingHeight = minHeight - rectangle.height;
                rectangle.top = MathHelper.huv(bounds.top, rectangle.top - missingHeight);
                rectangle.height += missingHeight;
            }
        }

        /// <summary>
        /// Accepts only a CoordinateSystemView2 whose definition type is "HorizontalParallelXy" and
        /// returns it cast to ChartAxisView. Every other view gives null.
        /// </summary>
        protected override ChartAxisView __n41ada064598cacdc267014e0(ICoordinateSystemView view)
        {
            if (view is CoordinateSystemView2)
            {
                if (view._getDefinition()._getType() == "HorizontalParallelXy")
                {
                    return view as ChartAxisView;
                }
            }
            return null;
        }

        protected override ICoordinateSystemLayout2 LayoutCore(ChartAxisView view, IChartRenderer renderer, IRenderContext context, IRectangle bounds)
        {
            // The traversal hands every axis view to the collector, which keeps the AxisView2 ones
            // in visiting order; that order is the top-to-bottom stacking order.
            AxisCollector collector = new AxisCollector();
            collector.axes = new List<AxisView2>();
            ((IAxisViewTraverser)view)._traverseAxisView<IHitItem>(new Handler2<IAxisView, IHitItem>(collector.CollectAxisView), null);
            // With fewer than two axes there is no gap to space them by, so an empty result is
            // returned before any division.
            if (!(collector.axes.Count > 1))
                return new CoordinateSystemLayoutResult(null, null);

            // Overlap checking is switched on in the shared context only while the axes are laid
            // out and switched off before returning.
            context._checkOverlap = true;
            AxisDefinition definition = (AxisDefinition)((object)view._getDefinition());
            ParallelAxisOption axisOption = definition._getParallelAxisOption();
            // With no parallel axis option the title position falls back to 0, the default, which
            // puts titles on the left. titleGap falls back to the same constant
            // ComputeContentRectangle uses as the title margin.
            TitlePosition titlePosition = (TitlePosition)(axisOption != null ? (int)axisOption.titlePosition : 0);
            double titleGap = axisOption != null && axisOption.titleGap.HasValue ? (double)axisOption.titleGap.Value : EmbeddedArrays.GetDouble(89);

            ISize minSize = ComputeSize(bounds, definition._getPlotAreaOption().innerMinSize);
            IRectangle marginRectangle = context._plotsMarginRectangle;
            IRectangle content = ComputeContentRectangle(bounds, renderer, collector.axes, titlePosition, titleGap, marginRectangle, minSize);
            double spacing = GetAxisSpacing(content, collector.axes);
            double top = content.top;
            int count = collector.axes.Count;
            for (int index = 0; index < count; index += 1)
            {
                // Axis i starts i spacings below content.top. For example, with top 50 and spacing
                // 100, the third axis starts at 250.
                double axisTop = top + index * spacing;
                double axisHeight = index == count - 1 ? MathHelper.huv(bounds.bottom - axisTop, spacing) : spacing;
                double titleTop;
                double titleHeight;
                if (index == 0)
                {
                    // The first title band runs from bounds.top down past the first axis line by a
                    // fraction of the spacing. The last band starts that fraction above its axis
                    // and runs to bounds.bottom. Middle bands are one spacing tall, centred the
                    // same way.
                    titleHeight = content.top - bounds.top + spacing / EmbeddedArrays.GetDouble(24);
                    titleTop = bounds.top;
                }
                else if (index == count - 1)
                {
                    titleHeight = bounds.bottom - content.bottom + spacing / EmbeddedArrays.GetDouble(24);
                    titleTop = axisTop - spacing / EmbeddedArrays.GetDouble(24);
                }
                else
                {
                    titleHeight = spacing;
                    titleTop = axisTop - spacing / EmbeddedArrays.GetDouble(24);
                }

                IRectangle axisRectangle;
                IRectangle titleRectangle;
                if (titlePosition == default(TitlePosition))
                {
                    axisRectangle = GeometryFactory.buildRectangle(content.left, axisTop, content.width, axisHeight);
                    double titleWidth = axisRectangle.left - titleGap - bounds.left;
                    titleRectangle = GeometryFactory.buildRectangle(bounds.left, titleTop, titleWidth, titleHeight);
                }
                else
                {
                    axisRectangle = GeometryFactory.buildRectangle(content.left, axisTop, content.width, axisHeight);
                    double titleWidth = bounds.right - (axisRectangle.right + titleGap);
                    titleRectangle = GeometryFactory.buildRectangle(axisRectangle.right + titleGap, titleTop, titleWidth, titleHeight);
                }

                AxisView2 axis = ArrayExtensions.Get<AxisView2>(collector.axes, index);
                // The scale range is the axis rectangle's horizontal extent, so every axis maps
                // its values across the same content width.
                axis._scaleModel._setRange(new List<double>() { axisRectangle.left, axisRectangle.right });
                // The content rectangle is exposed in the context only for this axis's layout call
                // and cleared right after it.
                context._lineCartesianCoordinateSystemContent = content;
                axis._layout(renderer, axisRectangle, context);
                context._lineCartesianCoordinateSystemContent = null;
                ITitleView titleView = axis._titleView();
                if (titleView != null)
                {
                    titleView._layout(renderer, titleRectangle, context);
                }
            }
            context._checkOverlap = false;
            return new CoordinateSystemLayoutResult(content, content);
        }

        public AxisLayout() : base()
        {
        }

        /// <summary>
        /// Callback target for the axis traversal; axes must be assigned before the traversal runs.
        /// </summary>
        private sealed class AxisCollector
        {
            public AxisCollector() : base()
            {
            }

            internal void CollectAxisView(IAxisView view, IHitItem item)
            {
                if (view is AxisView2)
                    ArrayExtensions.Append<AxisView2>(axes, new AxisView2[] { view as AxisView2 });
            }

            /// <summary>
            /// Starts as null; LayoutCore sets a new list before traversing, and CollectAxisView
            /// appends to it.
            /// </summary>
            public List<AxisView2> axes = default;
        }
    }
}
