/*
 * Lays out a polar chart's axes inside a local rectangle and returns the square that bounds the
 * resulting circle. LayoutCore accepts only views that are both Cartesian and polar-traversable.
 * It shrinks the rectangle by the scroll view sizes, measures the angular axes to take title space
 * off the plot height, and derives a radius from the remaining area and the configured percent. It
 * then sets angle ranges on angular axes and radius ranges on radial axes, and maps each axis's
 * origin through the first axis of the other kind. Finally it lays out the angular axes, then the
 * radial ones, around a shared center.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PolarLayout : CoordinateSystemLayoutBase<IPolarAxesTraversal>
    {
        /// <summary>
        /// Shared multiplier read from an embedded table. It scales the radius, is subtracted from
        /// it, and scales the size used to re-measure radial axes.
        /// </summary>
        private static readonly double ScaleFactor = EmbeddedArrays.GetDouble(27);

        /// <summary>
        /// Fraction applied to the computed radius, set once by the constructor.
        /// </summary>
        private double _percent;

        public PolarLayout(double percent)
        {
            _percent = percent;
        }

        /// <summary>
        /// Returns the view as a polar traversal only when it is also a Cartesian coordinate system
        /// view; any other view yields null.
        /// </summary>
        protected override IPolarAxesTraversal ResolveCoordinateSystemView(ICoordinateSystemView view)
        {
            if (view is ICartesianCoordinateSystemView)
            {
                return view is IPolarAxesTraversal traversal ? traversal : null;
            }
            return null;
        }

        protected override ICoordinateSystemLayout2 LayoutCore(IPolarAxesTraversal view, IChartRenderer context, IRenderContext c, IRectangle localRect)
        {
            // When a direction can scroll, the rect is divided by its view size, so a view size of
            // 2 halves that dimension; otherwise the divisor is 1 and the size is kept.
            var horizontalN = view._horizontalCanScroll() ? view._getHorizontalViewSize() : 1.0;
            var verticalN = view._verticalCanScroll() ? view._getVerticalViewSize() : 1.0;
            var axisViews = view._getHorizontalAxisViews();
            // Only axes whose scale model has a scale take part; horizontal views become the
            // radial axes here, and vertical views become the angular axes just below.
            var radialAxisViews = ArrayExtensions.asArray<IRadialAxisView>(ArrayExtensions.filter<IAxisView>(axisViews, (IAxisView it) => it._scaleModel._hasScale()));
            var axisViews1 = view._getVerticalAxisViews();
            var angularAxisViews = ArrayExtensions.asArray<IRadialAxisView>(ArrayExtensions.filter<IAxisView>(axisViews1, (IAxisView it) => it._scaleModel._hasScale()));
            var rect = GeometryFactory.buildRectangle(localRect.left, localRect.top, localRect.width / horizontalN, localRect.height / verticalN);

            double titleSpace = 0;
            var angularAxisSizes = new List<double>();
            var angularAxisWidth = new List<double>();
            // One slot is appended to both lists before the position check, so their indexes stay
            // aligned with angularAxisViews; hidden axes keep 0 in both.
            for (int i = 0; i < angularAxisViews.Count; i++)
            {
                var axisView = ArrayExtensions.Get(angularAxisViews, i);
                ArrayExtensions.Append(angularAxisSizes, new double[] { 0 });
                ArrayExtensions.Append(angularAxisWidth, new double[] { 0 });
                if (axisView.position == Position.None)
                {
                    continue;
                }

                var axisAvailableSize = GeometryFactory.buildSize(rect.width, rect.height);
                var axisMeasureResult = axisView._measure(context, axisAvailableSize)._size;
                angularAxisWidth[i] = angularAxisWidth[i] + axisMeasureResult.height;
                angularAxisSizes[i] = angularAxisSizes[i] + (axisMeasureResult.height - axisView._axisLabelHeight - axisView._getAxisLineWidth());
                titleSpace = titleSpace + angularAxisSizes[i];

            }
            var plotRect = rect.clone();
            // The summed angular-axis space is taken from the height only, so the top edge stays
            // fixed.
            plotRect.height -= titleSpace;


            // Radius is MathHelper.huy of the plot width and height, scaled by ScaleFactor and the
            // configured percent.
            double radialAxisTotalSize = MathHelper.huy(plotRect.width, plotRect.height) * ScaleFactor * this._percent;

            var center = GeometryFactory.buildPoint(plotRect.left + plotRect.width / 2, plotRect.top + plotRect.height / 2);

            // ScaleFactor is subtracted only when the radius is at least 1, so smaller radii are
            // left unchanged.
            if (radialAxisTotalSize >= 1)
            {
                radialAxisTotalSize -= ScaleFactor;
            }

            // The first axis of each kind is the reference for origin mapping below; both are
            // null-checked before use.
            var angularAxisView = ArrayExtensions.Get(angularAxisViews, 0);
            var radialAxisView = ArrayExtensions.Get(radialAxisViews, 0);

            foreach (IRadialAxisView angularAxisView1 in angularAxisViews)
            {
                // Each angular axis scale spans from its start angle to start plus sweep.
                this._titledView_setRange(angularAxisView1, angularAxisView1._startAngle(), angularAxisView1._sweep);
            }

            foreach (IRadialAxisView radialAxisView1 in radialAxisViews)
            {
                // Each radial axis scale spans from its inner-radius fraction of the radius out to
                // the full radius; for example, inner radius 0.25 with radius 100 gives the range
                // 25 to 100.
                this._titledView_setRadius(radialAxisView1, radialAxisView1._innerRadius * radialAxisTotalSize, radialAxisTotalSize);
            }

            if (radialAxisView != null)
            {


                // A missing bound falls back to 0, so an axis with neither bound set accepts only
                // an origin of exactly 0.
                double? min = radialAxisView._scaleModel._minimum != null
                    ? radialAxisView._scaleModel._minimum.Value
                    : 0.0d;
                double? max = radialAxisView._scaleModel._maximum != null
                    ? radialAxisView._scaleModel._maximum.Value
                    : 0.0d;
                foreach (IRadialAxisView angularAxisView1 in angularAxisViews)
                {
                    var originValue = angularAxisView1._getAcutalOrigin();
                    if (originValue != null)
                    {
                        // An angular axis origin is used only inside the radial axis bounds. It is
                        // shifted by the radial offset and converted to a radius before being
                        // stored.
                        if (originValue >= min && originValue <= max)
                        {
                            var value2 = radialAxisView._scaleModel._value(originValue + (radialAxisView != null ? radialAxisView._getRadiusOffset() : 0));
                            angularAxisView1._setOriginRadius(value2);
                        }
                    }
                }
            }

            if (angularAxisView != null)
            {
                double? min = angularAxisView._scaleModel._minimum != null
                    ? angularAxisView._scaleModel._minimum.Value
                    : 0.0d;
                double? max = angularAxisView._scaleModel._maximum != null
                    ? angularAxisView._scaleModel._maximum.Value
                    : 0.0d;

                // Each radial axis origin inside the first angular axis's bounds is converted to
                // an angle and stored on that radial axis.
                foreach (IRadialAxisView radialAxisView1 in radialAxisViews)
                {
                    var originValue = radialAxisView1._getAcutalOrigin();
                    if (originValue != null)
                    {
                        if (originValue >= min && originValue <= max)
                        {
                            var value2 = angularAxisView._scaleModel._value(originValue);
                            radialAxisView1._setOriginAngle(value2);
                        }
                    }
                }

            }


            // All angular axes share this clone, and AccumulateItemLayout grows its height by each
            // axis's title size in turn, so later axes receive a taller rectangle.
            var layoutRect = plotRect.clone();

            double titleY = 0;
            for (int i = 0; i < angularAxisViews.Count; i++)
            {
                var axisView = ArrayExtensions.Get(angularAxisViews, i);
                // titleY accumulates the measured widths, so each angular axis is laid out at the
                // radius plus the widths before it; for example, widths 10 and 20 with radius 100
                // give radii 100 and 110.
                titleY = AccumulateItemLayout(axisView, context, c, layoutRect, radialAxisTotalSize + titleY, center,
                    titleY, ArrayExtensions.Get(angularAxisWidth, i), ArrayExtensions.Get(angularAxisSizes, i));
            }

            foreach (IRadialAxisView radialAxisView1 in radialAxisViews)
            {
                // Visible radial axes are re-measured before layout; hidden ones are laid out
                // without measuring.
                if (radialAxisView1.position != Position.None)
                {
                    var size = GeometryFactory.buildSize(plotRect.height * ScaleFactor + radialAxisTotalSize * ScaleFactor, plotRect.width * ScaleFactor);
                    radialAxisView1._measure(context, size);
                }
                this.LayoutAxisView(radialAxisView1, context, c, layoutRect, radialAxisTotalSize, center);
            }

            // The result is the square with side twice the radius, centred on the plot center.
            return new CoordinateSystemLayoutResult(GeometryFactory.buildRectangle(center.x - radialAxisTotalSize, center.y - radialAxisTotalSize, radialAxisTotalSize * 2, radialAxisTotalSize * 2), null);
        }


        /// <summary>
        /// The second argument is a length added to start, not an end value.
        /// </summary>
        private void _titledView_setRange(IRadialAxisView view, double start, double range)
        {
            view._scaleModel._setRange(new List<double>() { start, start + range });
        }

        /// <summary>
        /// Unlike _titledView_setRange, the second argument is the end of the range itself.
        /// </summary>
        private void _titledView_setRadius(IRadialAxisView view, double start, double end)
        {
            view._scaleModel._setRange(new List<double>() { start, end });

        }

        /// <summary>
        /// Radius and center must be set before _layout runs; the title, if present, is laid out
        /// afterwards in the same rectangle.
        /// </summary>
        private void LayoutAxisView(IRadialAxisView view, IChartRenderer context, IRenderContext c, IRectangle localRect, double radius, IPoint2 center)
        {
            view._radius = radius;
            view.CenterX = center.x;
            view.CenterY = center.y;

            view._layout(context, localRect, c);

            var viewTitle = view._titleView();
            if (viewTitle != null)
            {
                viewTitle._layout(context, localRect, c);
            }
        }

        /// <summary>
        /// Resets the angular range and enlarges the shared rectangle in place by titleSize, a
        /// change the caller keeps. It then lays out the axis and returns titleY plus viewSize for
        /// the next axis.
        /// </summary>
        protected double AccumulateItemLayout(IRadialAxisView view, IChartRenderer context, IRenderContext c, IRectangle localRect, double radius, IPoint2 center, double titleY, double viewSize, double titleSize)
        {
            this._titledView_setRange(view, view._startAngle(), view._sweep);
            localRect.height += titleSize;
            this.LayoutAxisView(view, context, c, localRect, radius, center);
            titleY = titleY + viewSize;
            return titleY;
        }
    }
}
