/*
 * Lays out a radial Sankey plot inside the plot area by choosing a center and a radius. LayoutCore
 * turns a probe radius into an upper limit from the arc's bounding box. _findFittingRadius then
 * binary-searches for the largest radius whose laid-out plots fit the bounds; each layout covers
 * the arc plus every rotated shape gathered by _layoutPlots. The fitted circle is then adjusted
 * for a configured minimum inner size, for plot margins, or by moving the center by how far the
 * layout overhangs the bounds. Every _layoutPlots call writes center and radius into the view, so
 * each probe changes the view's state.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    #region Imports

    using System;
    using System.Collections.Generic;
    using GrapeCity.DataVisualization.Options;

    #endregion Imports

    /// <summary>
    /// Layout policy of the sankey radial coordinate system view
    /// </summary>
    internal class SankeyRadialLayoutPolicy : CoordinateSystemLayoutBase<ISankeyPlotView>, ICoordinateSystemLayoutPolicy, ICoordinateSystemViewLayoutPolicyProvider, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>
        /// Identity reported through the name, type and priority properties; set once in the
        /// constructor and read-only from outside.
        /// </summary>
        private string _name;
        private string _type;
        private double _priority;

        /// <summary>
        /// SankeyRadialLayoutPolicy
        /// </summary>
        public SankeyRadialLayoutPolicy()
        {
            // This type literal is the same one _buildCoordinateSystemViewLayoutPolicy compares
            // the definition's type against.
            name = "kgIjk";
            type = "MjEvX5M";
            priority = EmbeddedArrays.GetDouble(0);
        }

        /// <summary>
        /// Returns the view as sankey view, otherwise null.
        /// </summary>
        /// <param name="coordinateSystemView"></param>
        /// <returns></returns>
        protected override ISankeyPlotView _castCoordinateSystemView(ICoordinateSystemView coordinateSystemView)
        {
            if (coordinateSystemView is ISankeyPlotView)
                return coordinateSystemView as ISankeyPlotView;
            return null;
        }

        /// <summary>
        /// buildCoordinateSystemViewLayout
        /// </summary>
        /// <param name="coordinateSystemView"></param>
        /// <param name="renderer"></param>
        /// <param name="context"></param>
        /// <param name="plotBounds"></param>
        /// <returns></returns>
        protected override ICoordinateSystemLayout2 LayoutCore(
            ISankeyPlotView coordinateSystemView,
            IChartRenderer renderer,
            IRenderContext context,
            IRectangle plotBounds)
        {
            double radius;
            double maxRadius;
            double minRadius;
            IPoint2 center;
            IRectangle bounds, arcBounds, fittedBounds, circleBounds, margins, layoutBounds;
            ISizedElement minSize;
            List<object> fitResult;

            // The starting center is offset from the plot's left and top by its width and height
            // divided by embedded constant 24. It is later moved by the fitted bounds, the minimum
            // size, the margins or the overhang correction.
            center = GeometryFactory.buildPoint(plotBounds.left + plotBounds.width / EmbeddedArrays.GetDouble(24), plotBounds.top + plotBounds.height / EmbeddedArrays.GetDouble(24));
            // This probe radius is used only to measure the arc's bounding box, whose size grows
            // in proportion to the radius.
            radius = EmbeddedArrays.GetDouble(15);
            bounds = plotBounds.clone();
            arcBounds = _calculateArcBounds(coordinateSystemView, center, radius);
            // Because the arc box scales with the radius, the smaller bounds-to-arc ratio times
            // the probe radius is the radius at which the bare arc fills the tighter dimension.
            // Example: bounds 400×300 and an arc box of 100×50 give ratios 4 and 6, so maxRadius
            // is four times the probe radius. Node and label shapes are not counted here, so this
            // is only the search's upper limit.
            maxRadius = Math.Min(bounds.width / arcBounds.width, bounds.height / arcBounds.height) * radius;
            minRadius = EmbeddedArrays.GetDouble(0);

            // Returns the radius and laid-out bounds of the last probe. The bounds are null when
            // minRadius already exceeds maxRadius and the loop never runs.
            fitResult = _findFittingRadius(renderer, bounds, context, center, minRadius, maxRadius, coordinateSystemView);
            radius = (double)fitResult[0];
            fittedBounds = (IRectangle)fitResult[1];

            // With no fitted bounds the result falls back to the starting center and the radius
            // returned by the search, which is then minRadius.
            if (fittedBounds != null)
            {
                // Moves the center by the fitted layout's left and top, then builds the square
                // that encloses the circle of the fitted radius.
                center = GeometryFactory.buildPoint(center.x - fittedBounds.left, center.y - fittedBounds.top);
                circleBounds = GeometryFactory.buildRectangle(
                    center.x - radius,
                    center.y - radius,
                    EmbeddedArrays.GetDouble(24) * radius,
                    EmbeddedArrays.GetDouble(24) * radius);
                margins = context._plotsMarginRectangle;
                minSize = coordinateSystemView._getDefinition()._getPlotAreaOption().innerMinSize;

                // The minimum inner size is applied only when the context supplies no plot
                // margins; when margins exist, the margin branch below takes over.
                if (minSize != null && margins == null)
                {
                    // Grows the circle's square in place when it is below the minimum size. The
                    // radius is then taken from the shorter side, and the center is placed along
                    // the longer side.
                    circleBounds = _findRelatedBoundsBySize(circleBounds, plotBounds, minSize);
                    if (circleBounds != null)
                    {
                        double width = circleBounds.right - circleBounds.left;
                        double height = circleBounds.bottom - circleBounds.top;
                        radius = Math.Min(width, height) * EmbeddedArrays.GetDouble(27);
                        if (width > height)
                        {
                            center.x = circleBounds.left + circleBounds.width * EmbeddedArrays.GetDouble(27);
                            center.y = circleBounds.top + radius;
                        }
                        else
                        {
                            center.x = circleBounds.left + radius;
                            center.y = circleBounds.top + circleBounds.height * EmbeddedArrays.GetDouble(27);
                        }
                    }
                }

                if (margins != null)
                {
                    // Clamps circleBounds' left and top to the margins and stretches or shrinks it
                    // so its right and bottom edges land on them. The radius and center are then
                    // recomputed as in the minimum-size case.
                    _validRectPosition(circleBounds, margins);
                    double width = circleBounds.right - circleBounds.left;
                    double height = circleBounds.bottom - circleBounds.top;
                    radius = Math.Min(width, height) * EmbeddedArrays.GetDouble(27);
                    if (width > height)
                    {
                        center.x = circleBounds.left + circleBounds.width * EmbeddedArrays.GetDouble(27);
                        center.y = circleBounds.top + radius;
                    }
                    else
                    {
                        center.x = circleBounds.left + radius;
                        center.y = circleBounds.top + circleBounds.height * EmbeddedArrays.GetDouble(27);
                    }
                    // Lays the plots out again with the final center and radius so the view's
                    // shapes use them; the returned bounds are not needed here.
                    _layoutPlots(renderer, bounds, context, center, radius, coordinateSystemView);
                }
                else
                {
                    // Without margins, measures the layout's overhang on each side relative to the
                    // bounds: a positive left or top and a negative right or bottom mean that edge
                    // lies inside the bounds.
                    layoutBounds = _layoutPlots(renderer, bounds, context, center, radius, coordinateSystemView);
                    if (layoutBounds != null)
                    {
                        double left, right, top, bottom;
                        left = layoutBounds.left - bounds.left;
                        right = layoutBounds.right - bounds.right;
                        top = layoutBounds.top - bounds.top;
                        bottom = layoutBounds.bottom - bounds.bottom;

                        // Moves the center by a share of the combined overhang on each axis; see
                        // _getFinalCenter for a traced example.
                        center = _getFinalCenter(center, left, right, top, bottom);
                    }
                }
            }

            // The result is the circle's enclosing square, with a side of radius times embedded
            // constant 24; null is passed as the second argument.
            return new CoordinateSystemLayoutResult(
                GeometryFactory.buildRectangle(
                    center.x - radius,
                    center.y - radius,
                    radius * EmbeddedArrays.GetDouble(24),
                    radius * EmbeddedArrays.GetDouble(24)),
                null);
        }


        /// <summary>
        /// Ensures rectangle to be in plot , otherwise update it.
        /// </summary>
        /// <param name="rectangle"></param>
        /// <param name="position"></param>
        protected override void _validRectPosition(
            IRectangle rectangle,
            IRectangle position)
        {
            // Mutates the rectangle in place. After left and top are clamped, both branches set
            // the width so the right edge ends exactly at position.right, enlarging or shrinking
            // as needed. Example: a rectangle at left 20 with width 50 (right 70) inside a
            // position whose right is 100 gets width 80.
            if (rectangle.left < position.left)
                rectangle.left = position.left;
            if (rectangle.right > position.right)
            {
                rectangle.width = position.right - rectangle.left;
            }
            else
                rectangle.width += (position.right - rectangle.right);

            // The same clamp-then-extend rule applies vertically, so the rectangle ends at
            // position.bottom.
            if (rectangle.top < position.top)
                rectangle.top = position.top;
            if (rectangle.bottom > position.bottom)
                rectangle.height = position.bottom - rectangle.top;
            else
                rectangle.height += (position.bottom - rectangle.bottom);

            return;
        }

        /// <summary>
        /// buildCoordinateSystemViewLayoutPolicy
        /// </summary>
        /// <param name="coordinateSystemView"></param>
        /// <param name="context"></param>
        /// <returns></returns>
        public ICoordinateSystemLayoutPolicy _buildCoordinateSystemViewLayoutPolicy(ICoordinateSystemView coordinateSystemView, IPlugin context)
        {
            string coordinateSystemViewType;

            coordinateSystemViewType = coordinateSystemView._getDefinition()._getType();

            // Offers this policy only when the view is a Sankey view and its definition's type
            // equals the literal stored in type; any other view gets null.
            return coordinateSystemView is ISankeyPlotView && coordinateSystemViewType == "MjEvX5M" ?
                this : null;
        }

        /// <summary>
        /// name
        /// </summary>
        public string name
        {
            get { return _name; }
            private set { _name = value; }
        }

        /// <summary>
        /// type
        /// </summary>
        public string type
        {
            get { return _type; }
            private set { _type = value; }
        }

        /// <summary>
        /// priority
        /// </summary>
        public double priority
        {
            get { return _priority; }
            private set { _priority = value; }
        }

        /// <summary>
        /// queryInterface
        /// </summary>
        /// <param name="name"></param>
        /// <returns></returns>
        public IInterfaceQueryable queryInterface(string name)
        {
            // Answers with this object for either of the two looked-up interface names and with
            // null for any other.
            if (name == ResourceStrings.LookupString("", 60185) || name == ResourceStrings.LookupString("", 63578))
                return this;
            return null;
        }

        /// <summary>
        /// Calculates the bounds of the arc covered by the plot for the given radius.
        /// </summary>
        /// <param name="coordinateSystemView"></param>
        /// <param name="center"></param>
        /// <param name="radius"></param>
        /// <returns></returns>
        private IRectangle _calculateArcBounds(ISankeyPlotView coordinateSystemView, IPoint2 center, double radius)
        {
            List<IPoint2> points = new List<IPoint2>();
            double sweepAngle = _getSweepRadians(coordinateSystemView);
            double startAngle = _getStartRadians(coordinateSystemView);
            // The end angle is rounded with _toFixed to the digit count in embedded constant 35,
            // as each grid angle is, so the IndexOf check below compares rounded values.
            double endAngle = HashHelper._toFixed(startAngle + sweepAngle, EmbeddedArrays.GetDouble(35), true);
            List<double> angles = new List<double>();
            // Sampling starts at the first multiple of the step PI / constant 24 at or after the
            // start angle, so the box picks up points where the arc reaches out between its two
            // ends, not only the endpoints.
            double angle = Math.Ceiling(startAngle / (Math.PI / EmbeddedArrays.GetDouble(24))) * (Math.PI / EmbeddedArrays.GetDouble(24));

            while (angle < endAngle)
            {
                angles.Add(HashHelper._toFixed(angle, EmbeddedArrays.GetDouble(35), true));
                angle += Math.PI / EmbeddedArrays.GetDouble(24);
            }
            // The exact start and end angles are added when the grid missed them, so the box
            // reaches both ends of the sweep.
            if (angles.IndexOf(startAngle) < 0)
                angles.Add(startAngle);
            if (angles.IndexOf(endAngle) < 0)
                angles.Add(endAngle);

            // Each sampled angle adds an outer point on the radius and an inner point on the node
            // band's inner edge, so the box covers the whole ring segment.
            double innerRadius = _getInnerRadius(radius, coordinateSystemView);
            foreach (double current in angles)
            {
                double cos = Math.Cos(current);
                double sin = Math.Sin(current);

                IPoint2 outerPoint = center.clone();
                outerPoint.x += radius * cos;
                outerPoint.y += radius * sin;
                points.Add(outerPoint);

                IPoint2 innerPoint = center.clone();
                innerPoint.x += innerRadius * cos;
                innerPoint.y += innerRadius * sin;
                points.Add(innerPoint);
            }

            // Each bound starts from an embedded constant. While a bound is NaN the loop takes the
            // point's coordinate; otherwise it keeps the running minimum or maximum.
            double left = EmbeddedArrays.GetDouble(2);
            double top = EmbeddedArrays.GetDouble(2);
            double right = EmbeddedArrays.GetDouble(2);
            double bottom = EmbeddedArrays.GetDouble(2);
            foreach (IPoint2 point in points)
            {
                left = double.IsNaN(left) ? point.x : Math.Min(point.x, left);
                right = double.IsNaN(right) ? point.x : Math.Max(point.x, right);
                top = double.IsNaN(top) ? point.y : Math.Min(point.y, top);
                bottom = double.IsNaN(bottom) ? point.y : Math.Max(point.y, bottom);
            }

            return GeometryFactory.buildRectangle(left, top, right - left, bottom - top);
        }

        /// <summary>
        /// Sweep of the plot in radians.
        /// </summary>
        private double _getSweepRadians(ISankeyPlotView coordinateSystemView)
        {
            // Converts the configured sweep to radians by multiplying by PI and dividing by
            // embedded constant 19.
            return coordinateSystemView._getSankeyPlotView()._getSankeyRadialPlotDefinition()._getSankeyPlotConfigOption().sweep * Math.PI / EmbeddedArrays.GetDouble(19);
        }

        /// <summary>
        /// Start angle of the plot in radians.
        /// </summary>
        private double _getStartRadians(ISankeyPlotView coordinateSystemView)
        {
            // Same conversion as the sweep, plus a fixed offset of PI times constant 26 over
            // constant 24 that shifts where angle zero points.
            return coordinateSystemView._getSankeyPlotView()._getSankeyRadialPlotDefinition()._getSankeyPlotConfigOption().startAngle * Math.PI / EmbeddedArrays.GetDouble(19)
                + Math.PI * EmbeddedArrays.GetDouble(26) / EmbeddedArrays.GetDouble(24);
        }

        /// <summary>
        /// Inner radius left free by the nodes.
        /// </summary>
        private double _getInnerRadius(double radius, ISankeyPlotView coordinateSystemView)
        {
            SankeyPlotView3 plotView = coordinateSystemView._getSankeyPlotView();
            // Inner edge of the node band: the radius scaled by constant 1 minus the node height,
            // which is given as a share of the radius.
            return (EmbeddedArrays.GetDouble(1) - plotView._getSankeyRadialPlotDefinition()._nodeHeightInPercentageOfRadius) * radius;
        }

        /// <summary>
        /// Searches the largest radius whose layout fits the bounds.
        /// </summary>
        /// <returns>Returns the radius and the resulting bounds of Sankey plot.</returns>
        private List<object> _findFittingRadius(
            IChartRenderer renderer,
            IRectangle bounds,
            IRenderContext context,
            IPoint2 center,
            double minRadius,
            double maxRadius,
            ISankeyPlotView coordinateSystemView)
        {
            // radius and layoutBounds keep the last probe's values; if low already exceeds high
            // they stay minRadius and null.
            double radius = minRadius;
            IRectangle layoutBounds = null;
            double low = minRadius;
            double high = maxRadius;

            // Overlap checking is turned off while radii are probed.
            context._checkOverlap = false;
            // A probe whose layout overflows either dimension lowers high, one strictly smaller in
            // both dimensions raises low, and one that matches a dimension exactly stops the
            // search. Each limit moves past the probed radius by embedded constant 42, so the loop
            // ends.
            while (low <= high)
            {
                radius = (high - low) / EmbeddedArrays.GetDouble(24) + low;
                layoutBounds = _layoutPlots(renderer, bounds, context, center, radius, coordinateSystemView);

                if (layoutBounds.width > bounds.width || layoutBounds.height > bounds.height)
                {
                    high = radius - EmbeddedArrays.GetDouble(42);
                    continue;
                }
                // Reached only when the layout fits; equal width or height counts as an exact fit
                // and keeps this radius.
                if (!(layoutBounds.width < bounds.width) || !(layoutBounds.height < bounds.height))
                    break;
                low = radius + EmbeddedArrays.GetDouble(42);
            }
            context._checkOverlap = false;

            // Returned as an untyped pair: element 0 is the boxed radius and element 1 is the
            // bounds, which LayoutCore casts back.
            return new List<object>() { radius, layoutBounds };
        }

        /// <summary>
        /// Layouts the plots with the given center and radius.
        /// </summary>
        /// <returns>Returns resulting bounds of Sankey plot.</returns>
        private IRectangle _layoutPlots(
            IChartRenderer renderer,
            IRectangle bounds,
            IRenderContext context,
            IPoint2 center,
            double radius,
            ISankeyPlotView coordinateSystemView)
        {
            List<RotatedRectangle> shapes = new List<RotatedRectangle>();
            IRectangle arcBounds = _calculateArcBounds(coordinateSystemView, center, radius);

            // Writes this probe's center and radius into the view when it accepts them, so the
            // plot-list layout below uses this geometry.
            if (coordinateSystemView is IPolarCoordinateSetter)
            {
                (coordinateSystemView as IPolarCoordinateSetter)._setCenter(center);
                (coordinateSystemView as IPolarCoordinateSetter)._setRadius(radius);
            }

            IPlotListView plotListView = coordinateSystemView._getPlotListView();
            // Plots are laid out within the arc box, but their shapes can extend beyond it, which
            // is why they are unioned below.
            plotListView._layout(renderer, arcBounds, context);

            IPlotView[] plotViews = plotListView._getPlotViews();
            for (int index = 0; index < plotViews.Length; index++)
            {
                SankeyPlotView3 plotView = plotViews[index] as SankeyPlotView3;
                shapes.AddRange(ArrayExtensions.toArray<RotatedRectangle>(plotView._getLayoutShapes()));
            }

            // Starts from the arc box and unions in each shape's axis-aligned box. Example:
            // corners (0,0), (10,2), (8,12) and (-2,10) give left -2, right 10, top 0 and bottom
            // 12, so a 12×12 rectangle at (-2,0) joins the union.
            IRectangle localRectangle = arcBounds.clone();
            foreach (RotatedRectangle shape in shapes)
            {
                double left = Math.Min(Math.Min(shape.leftTop.x, shape.rightTop.x), Math.Min(shape.rightBottom.x, shape.leftBottom.x));
                double right = Math.Max(Math.Max(shape.leftTop.x, shape.rightTop.x), Math.Max(shape.rightBottom.x, shape.leftBottom.x));
                double top = Math.Min(Math.Min(shape.leftTop.y, shape.rightTop.y), Math.Min(shape.rightBottom.y, shape.leftBottom.y));
                double bottom = Math.Max(Math.Max(shape.leftTop.y, shape.rightTop.y), Math.Max(shape.rightBottom.y, shape.leftBottom.y));

                localRectangle = RectangleHelper._unionOfRectangles(new IRectangle[]
                {
                    localRectangle,
                    GeometryFactory.buildRectangle(left, top, right - left, bottom - top)
                });
            }

            return localRectangle;
        }

        /// <summary>
        /// Enlarges the bounds to the minimum size when they are smaller.
        /// </summary>
        /// <param name="viewBounds"></param>
        /// <param name="plotBounds"></param>
        /// <param name="size"></param>
        /// <returns></returns>
        private IRectangle _findRelatedBoundsBySize(
            IRectangle viewBounds,
            IRectangle plotBounds,
            ISizedElement size)
        {
            // A null size leaves the bounds untouched.
            if (size == null)
                return viewBounds;

            double? width = null, height = null;

            ValueOption length;

            length = size.height;

            if (length != null)
            {
                // Percent values are multiplied by the plot size, so they are read as fractions;
                // points are used as given, and other units are ignored.
                if (length.Type == LengthUnit.Percent)
                {
                    height = length.value * plotBounds.height;
                }
                else if (length.Type == LengthUnit.Pnt)
                {
                    height = length.value;
                }
            }

            length = size.width;
            if (length != null)
            {
                if (length.Type == LengthUnit.Percent)
                {
                    width = length.value * plotBounds.width;
                }
                else if (length.Type == LengthUnit.Pnt)
                {
                    width = length.value;
                }
            }

            // Only ever grows the bounds, in place. When the bounds are narrower than the minimum,
            // the width gains the difference and the left edge moves back by that difference times
            // constant 27. Example: width 80 with a minimum of 100 gives a difference of 20 and a
            // width of 100.
            if (width != null)
            {
                if (viewBounds.width < width)
                {
                    double diff = (double)width - viewBounds.width;
                    viewBounds.left -= diff * EmbeddedArrays.GetDouble(27);
                    viewBounds.width += diff;
                }
            }
            // Height follows the same rule, moving the top edge.
            if (height != null)
            {
                if (viewBounds.height < height)
                {
                    double diff = (double)height - viewBounds.height;
                    viewBounds.top -= diff * EmbeddedArrays.GetDouble(27);
                    viewBounds.height += diff;
                }
            }

            return viewBounds;
        }

        /// <summary>
        /// change center method
        /// With this function we make sure that old  center is update such that it fits our plot.
        /// </summary>
        /// <param name="oldCenter"></param>
        /// <param name="left"></param>
        /// <param name="right"></param>
        /// <param name="top"></param>
        /// <param name="bottom"></param>
        /// <returns></returns>
        private IPoint2 _getFinalCenter(
            IPoint2 oldCenter,
            double left,
            double right,
            double top,
            double bottom)
        {
            // Mutates and returns the passed point. left and top are the layout's offsets from the
            // start edges of the bounds, right and bottom from the end edges, and each sum
            // measures the imbalance on its axis. Example: left 10 and right -4 give xDiff 6;
            // since 10 exceeds 4, the center moves left by 6 times constant 27.
            double xDiff = Math.Abs(left + right);
            double yDiff = Math.Abs(top + bottom);

            if (left > Math.Abs(right))
                oldCenter.x -= xDiff * EmbeddedArrays.GetDouble(27);
            else
                oldCenter.x += xDiff * EmbeddedArrays.GetDouble(27);
            // The vertical move compares top with the bottom overhang in the same way.
            if (top > Math.Abs(bottom))
                oldCenter.y -= yDiff * EmbeddedArrays.GetDouble(27);
            else
                oldCenter.y += yDiff * EmbeddedArrays.GetDouble(27);

            return oldCenter;
        }
    }
}
