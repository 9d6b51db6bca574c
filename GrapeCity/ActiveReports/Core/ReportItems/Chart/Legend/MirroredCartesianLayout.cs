/*
 * Cartesian layout for views that have a mirrored horizontal axis. SelectCoordinateSystem accepts
 * a view only if it passes every check: it is a Cartesian view that also exposes axes traversal,
 * its layout type and definition type match looked-up resource strings, and at least one
 * horizontal axis reports _isMirror. For mirrored cases, the scale range and both label layouts
 * confine the axis to a strip whose size is the plot width scaled by EmbeddedArrays.GetDouble(27).
 * All other cases fall through to CartesianLayoutEngine.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class MirroredCartesianLayout : CartesianLayoutEngine
    {
        protected override ICartesianAxesTraversal SelectCoordinateSystem(ICoordinateSystemView coordinateSystem)
        {
            // The checks are nested, so each cast and call runs only on views that passed the
            // earlier tests; any failure ends at the null return.
            if (coordinateSystem is ICartesianCoordinateSystemView)
            {
                if (coordinateSystem is ICartesianAxesTraversal)
                {
                    ICartesianAxesTraversal layout = (coordinateSystem as ICartesianAxesTraversal);
                    if (layout._getLayoutType() == ResourceStrings.LookupString("core.designer.wizards.pages.standardPages.seriesPage.editors.radarSeries._copyReferenceLineIfNeeded", 60864))
                    {
                        if (layout._getDefinition()._getType() == ResourceStrings.LookupString("GrapeCity.DataVisualization.cvo.dang.axisViewModel.mirrorCategoryAxisAxisViewModel.__ctor(GrapeCity.DataVisualization.dzy,bool,bool,GrapeCity.DataVisualization.cps,GrapeCity.DataVisualization.cps)", 60107))
                        {
                            // A single mirrored horizontal axis view is enough for the whole view
                            // to be accepted.
                            if (ArrayExtensions.AnyMatches<IAxisView>(layout._getHorizontalAxisViews(), axisView => axisView._isMirror()))
                            {
                                return layout;
                            }
                        }
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Example: with left 0, width 200 and a factor f from EmbeddedArrays.GetDouble(27), a
        /// forward axis gets the range [200f, 200] and any other axis gets [0, 200 - 200f]. A null
        /// direction counts as not forward. setRange chooses between _setRange and
        /// _internalSetRange.
        /// </summary>
        protected override void SetHorizontalScaleRange(ILabelAxisView axis, IRectangle rect, bool setRange)
        {
            if (axis._isMirror())
            {
                double start = axis._getIsForwardDirection().GetValueOrDefault() ? rect.left + rect.width * EmbeddedArrays.GetDouble(27) : rect.left;
                double end = axis._getIsForwardDirection().GetValueOrDefault() ? rect.right : rect.right - rect.width * EmbeddedArrays.GetDouble(27);
                if (setRange)
                {
                    axis._scaleModel._setRange(new List<double> { start, end });
                }
                else
                {
                    axis._scaleModel._internalSetRange(new List<double> { start, end });
                }
            }
            else
            {
                base.SetHorizontalScaleRange(axis, rect, setRange);
            }
        }

        protected override IRectangle LayoutHorizontalLabels(ILabelAxisView axis, IChartRenderer renderer, IRectangle size, IRenderContext context, IRectangle rect, IRectangle plotRect, IRectangle contentRect, ILabelAxisView otherAxis)
        {
            // This override keys on the other axis being mirrored, not on axis itself.
            if (otherAxis == null || !otherAxis._isMirror())
            {
                return base.LayoutHorizontalLabels(axis, renderer, size, context, rect, plotRect, contentRect, otherAxis);
            }

            double left = rect.left;
            double lineWidth = EmbeddedArrays.GetDouble(0);
            double right = rect.right;
            double labelWidth = EmbeddedArrays.GetDouble(0);
            GrapeCity.DataVisualization.Options.Position viewPosition = axis.getViewPosition();
            GrapeCity.DataVisualization.Options.Position labelPosition = axis.getLabelPosition();

            bool hasOtherSide = axis._hasOtherSide();
            // The line size is capped at suggestWidth. When labels sit on the other side, the
            // label size is taken separately; a forced width then overrides both the measured and
            // the capped value.
            double suggestWidth = axis._getSuggestWidth(size.width);
            IAxisSizeMeasure measure = axis._measure(renderer, GeometryFactory.buildSize(suggestWidth, plotRect.height));
            if (hasOtherSide)
            {
                lineWidth = measure._linesSize.height > suggestWidth ? suggestWidth : measure._linesSize.height;
                labelWidth = measure._lablesSize.height;
            }
            else
            {
                lineWidth = measure.Size.height > suggestWidth ? suggestWidth : measure.Size.height;
            }
            if (axis._getForceWidth(size.width).HasValue)
            {
                lineWidth = axis._getForceWidth(size.width).Value;
            }
            // The line is placed at the mirror offset into the content width. A viewPosition of 0
            // shifts it back by lineWidth, and any position other than 0 or
            // EmbeddedArrays.GetInt(2) replaces lineWidth with EmbeddedArrays.GetDouble(1).
            double axisLeft = plotRect.left + contentRect.width * EmbeddedArrays.GetDouble(27);
            if (viewPosition == 0)
            {
                axisLeft -= lineWidth;
            }
            else if ((int)viewPosition != EmbeddedArrays.GetInt(2))
            {
                lineWidth = EmbeddedArrays.GetDouble(1);
            }
            IRectangle axisRect = GeometryFactory.buildRectangle(axisLeft, plotRect.top, plotRect.height, lineWidth);

            // These shared context fields are set only for the duration of axis._layout and are
            // reset to null afterwards, so later axes do not pick up this axis's rectangles.
            context._lineCartesianCoordinateSystemContent = GeometryFactory.buildRectangle(plotRect.left, plotRect.top, contentRect.width, plotRect.height);
            if (hasOtherSide)
            {
                double otherSideLeft = left;
                if (labelPosition == 0)
                {
                    otherSideLeft = left - labelWidth;
                }
                else if ((int)labelPosition == EmbeddedArrays.GetInt(2))
                {
                    otherSideLeft = right;
                }
                context._otherSideRect = GeometryFactory.buildRectangle(otherSideLeft, plotRect.top, plotRect.height, labelWidth);
                axis._layout(renderer, axisRect, context);
                context._otherSideRect = null;
            }
            else
            {
                axis._layout(renderer, axisRect, context);
            }
            context._lineCartesianCoordinateSystemContent = null;
            // rect is widened by labelWidth on the side the labels occupy and is mutated in place,
            // so the caller's rectangle object changes as well.
            if (hasOtherSide)
            {
                if ((int)labelPosition == EmbeddedArrays.GetInt(2))
                {
                    right += labelWidth;
                }
                else if (labelPosition == 0)
                {
                    left -= labelWidth;
                }
            }
            rect.left = left;
            rect.width = right - left;
            return rect;
        }

        /// <summary>
        /// Keys on axis itself being mirrored. Example: a plot with left 50, width 400 and factor f
        /// gives a strip 400f wide, starting at 50 + 400f when the axis is forward and at 50
        /// otherwise.
        /// </summary>
        protected override IRectangle LayoutVerticalLabels(ILabelAxisView axis, IChartRenderer renderer, IRectangle size, IRenderContext context, IRectangle rect, IRectangle plotRect, IRectangle contentRect, ILabelAxisView otherAxis)
        {
            if (!axis._isMirror())
            {
                return base.LayoutVerticalLabels(axis, renderer, size, context, rect, plotRect, contentRect, otherAxis);
            }
            double top = contentRect.top;
            double bottom = contentRect.bottom;
            double layoutCount = axis._getLayoutCount();
            double lineHeight = EmbeddedArrays.GetDouble(0);
            double labelHeight = EmbeddedArrays.GetDouble(0);
            double? origin = axis._getAcutalOrigin();
            GrapeCity.DataVisualization.Options.Position viewPosition = axis.getViewPosition();
            GrapeCity.DataVisualization.Options.Position labelPosition = axis.getLabelPosition();
            bool hasOtherSide = axis._hasOtherSide();
            bool? isForward = axis._getIsForwardDirection();
            double width = plotRect.width * EmbeddedArrays.GetDouble(27);
            double left = plotRect.left;
            if (isForward.GetValueOrDefault())
            {
                left = plotRect.left + width;
            }
            // The axis is laid out at most layoutCount times. A pass ends the loop if it is the
            // final pass or if the labels no longer overlap. Otherwise _autoAngle is set from
            // _autoChangeAngle, negated for a forward axis, and the next pass measures and lays
            // out again.
            for (int index = EmbeddedArrays.GetInt(0); index < layoutCount; index += EmbeddedArrays.GetInt(1))
            {
                double suggestHeight = axis._getSuggestHeight(size.height);
                IAxisSizeMeasure measure = axis._measure(renderer, GeometryFactory.buildSize(width, suggestHeight));
                if (hasOtherSide)
                {
                    lineHeight = measure._linesSize.height > suggestHeight ? suggestHeight : measure._linesSize.height;
                    labelHeight = measure._lablesSize.height;
                }
                else
                {
                    lineHeight = measure.Size.height > suggestHeight ? suggestHeight : measure.Size.height;
                }
                if (axis._getForceHeight(size.height).HasValue)
                {
                    lineHeight = axis._getForceHeight(size.height).Value;
                }
                double axisTop = top;
                // Without an origin, the strip goes at bottom or just above top, depending on
                // viewPosition. With an origin and an other axis, the other axis's scale maps the
                // origin to a coordinate, falling back to bottom or top when that mapping is null.
                // With an origin but no other axis, axisTop stays at top.
                if (!origin.HasValue)
                {
                    if ((int)viewPosition == EmbeddedArrays.GetInt(14))
                    {
                        axisTop = bottom;
                    }
                    else if ((int)viewPosition == EmbeddedArrays.GetInt(1))
                    {
                        axisTop = top - lineHeight;
                    }
                    else
                    {
                        lineHeight = EmbeddedArrays.GetDouble(1);
                    }
                }
                else if (otherAxis != null)
                {
                    double? originValue = otherAxis._scaleModel._value(origin);
                    if ((int)viewPosition == EmbeddedArrays.GetInt(14))
                    {
                        axisTop = originValue.HasValue ? originValue.Value : bottom;
                    }
                    else if ((int)viewPosition == EmbeddedArrays.GetInt(1))
                    {
                        axisTop = originValue.HasValue ? originValue.Value - lineHeight : top - lineHeight;
                    }
                    else
                    {
                        lineHeight = EmbeddedArrays.GetDouble(1);
                    }
                }
                IRectangle axisRect = GeometryFactory.buildRectangle(left, axisTop, width, lineHeight);

                context._lineCartesianCoordinateSystemContent = GeometryFactory.buildRectangle(left, plotRect.top, width, contentRect.height);
                if (hasOtherSide)
                {
                    double otherSideTop = top;
                    if ((int)labelPosition == EmbeddedArrays.GetInt(1))
                    {
                        otherSideTop = top - labelHeight;
                    }
                    else if ((int)labelPosition == EmbeddedArrays.GetInt(14))
                    {
                        otherSideTop = bottom;
                    }
                    context._otherSideRect = GeometryFactory.buildRectangle(left, otherSideTop, width, labelHeight);
                    axis._layout(renderer, axisRect, context);
                    context._otherSideRect = null;
                }
                else
                {
                    axis._layout(renderer, axisRect, context);
                }

                context._lineCartesianCoordinateSystemContent = null;
                // Breaking on the final pass skips the angle change, because no further pass would
                // use it.
                if (index == layoutCount - EmbeddedArrays.GetDouble(1))
                {
                    break;
                }
                if (!axis._isLabelViewsOverlapped())
                {
                    break;
                }
                if (axis._getIsForwardDirection().GetValueOrDefault())
                {
                    axis._autoAngle = -axis._autoChangeAngle();
                }
                else
                {
                    axis._autoAngle = axis._autoChangeAngle();
                }
            }
            // This method never modifies rect; it returns the argument as it was given.
            return rect;
        }
    }
}
