/*
 * Lays out and draws a trendline's formula label as a stack of formula terms attached to a point
 * on the trendline. _layout measures the terms once into a shared bounds rectangle, picks a target
 * point by placement, computes an anchor on the label box from axis mode, orientation and
 * reversal, and then moves the box and every term so the anchor lands on the target. _translate
 * keeps bounds and terms moving together, and drawing only happens once bounds exist, so _layout
 * must run before rendering.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrendlineExpressionOverlayItem : ChartElementBase2<ISeriesRenderable>, ExpressionsLabelView, ITranslatableLabelView, ITextLabelView, IView, IInterfaceQueryable, IHitTestable
    {
        /// <summary>
        /// Terms in display order; null entries are skipped by every loop here.
        /// </summary>
        protected readonly List<FormulaTerm> expressionItems;

        /// <summary>
        /// Supplies placement, position and text style for the label.
        /// </summary>
        protected readonly ITrendlineLabel labelOptions;

        /// <summary>
        /// Stays null until the first _layout call; translation and rendering do nothing while it
        /// is null.
        /// </summary>
        protected IRectangle bounds;

        public TrendlineExpressionOverlayItem(ISeriesRenderable owner, System.Collections.Generic.List<FormulaTerm> items, ITrendlineLabel options)
            : base(owner)
        {
            expressionItems = items;
            labelOptions = options;
        }

        /// <summary>
        /// Returns null if the owner is not a CartesianFunctionalTrendlineView, and BuildTextStyle
        /// depends on that cast succeeding.
        /// </summary>
        public CartesianFunctionalTrendlineView _cartesianFunctionalTrendlineOverlayItemView()
        {
            return _owner as CartesianFunctionalTrendlineView;
        }

        /// <summary>
        /// Concatenates the text of each non-null term with no separator.
        /// </summary>
        public string _getText()
        {
            var text = new List<string>();

            foreach (var expression in expressionItems)
            {
                if (expression != null)
                {
                    ArrayExtensions.Append(text, new string[] { expression.toString() });
                }
            }

            return ArrayExtensions.Join(text, "");
        }

        /// <summary>
        /// Shifts the bounds and each term by the same amount, so the rectangle and the drawn terms
        /// stay aligned; nothing moves before measurement.
        /// </summary>
        public void _translate(double dx, double dy)
        {
            if (bounds != null)
            {
                bounds.left += dx;

                bounds.top += dy;

                foreach (var expression in expressionItems)
                {
                    if (expression != null)
                    {
                        expression.translate(dx, dy);
                    }
                }
            }
        }

        public List<FormulaTerm> expressions
        {
            get
            {
                return expressionItems;
            }
        }

        /// <summary>
        /// Bounds are measured only once; later calls reuse the already moved rectangle, and
        /// because the final shift is relative (target minus anchor), repeated layouts still land
        /// on the target.
        /// </summary>
        public virtual void _layout(IChartRenderer renderer, List<IPoint2> points, List<double> values, List<double> axisValues)
        {
            if (bounds == null)
            {
                bounds = MeasureExpressions(renderer, expressionItems);
            }

            // The anchor is taken from a copy so that edits to anchor coordinates below do not
            // alter bounds itself.
            IRectangle labelBounds = bounds.clone();

            IPoint2 anchor = labelBounds.center;

            CartesianGroupView groupView = _owner._getCartesianGroupView();

            IAxisView xAxisView = groupView._xAxisView();

            IPoint2 target;

            double targetValue;

            // Bottom targets the first point and value, Center the middle one, and any other
            // placement the last one; points and axisValues are read with the same index, so they
            // must be the same length.
            if (labelOptions.placement == dzh.Bottom)
            {
                target = ArrayExtensions.Get(points, 0);

                targetValue = ArrayExtensions.Get(axisValues, 0);
            }
            else
            {
                if (labelOptions.placement == dzh.Center)
                {
                    // With 5 points, middle is 2.5 and floor gives index 2; with 4 points it is
                    // 2.0, giving index 2.
                    double middle = points.Count / 2.0;

                    targetValue = ArrayExtensions.Get(axisValues, MathHelper.floor(middle));

                    target = ArrayExtensions.Get(points, MathHelper.floor(middle));
                }
                else
                {
                    target = ArrayExtensions.Get(points, points.Count - 1);

                    targetValue = ArrayExtensions.Get(axisValues, points.Count - 1);
                }
            }

            var mode = groupView._getCartesianPlotView()._getAxisMode();

            // For polygonal and radial axes the anchor is the box point picked relative to the
            // radial centre, and the method returns without the plot-area adjustment below.
            if (mode == GrapeCity.DataVisualization.Options.AxisMode.Polygonal || mode == GrapeCity.DataVisualization.Options.AxisMode.Radial)
            {
                var radialAxisView = xAxisView as IRadialAxisView;
                anchor = CalculateAnchor(bounds.clone(), GeometryFactory.buildPoint(radialAxisView.CenterX, radialAxisView.CenterY), labelOptions.position);

                _translate(target.x - anchor.x, target.y - anchor.y);

                return;
            }

            if (!groupView._getSwapAxes())
            {
                if (labelOptions.placement != dzh.Center)
                {
                    // The anchor goes to the bottom edge when Bottom placement agrees with a
                    // non-reversed x axis, or when a non-Bottom placement meets a reversed axis;
                    // otherwise it goes to the top edge.
                    if ((labelOptions.placement == dzh.Bottom) == (groupView._xAxisView()._scaleModel._getReversed() == false))
                    {
                        anchor.y = labelBounds.bottom;
                    }
                    else
                    {
                        anchor.y = labelBounds.top;
                    }
                }

                double offset = 0;

                if (labelOptions.position != GrapeCity.DataVisualization.Options.AnnotationPosition.Center)
                {
                    // A width of 40 gives offset -20 for Right on a non-reversed y axis; the
                    // anchor then sits 20 left of centre, so the box's left edge lands on the
                    // target and the label extends to its right.
                    if ((labelOptions.position == GrapeCity.DataVisualization.Options.AnnotationPosition.Right) == (groupView._yAxisView()._scaleModel._getReversed() == false))
                    {
                        offset = -labelBounds.width / 2;
                    }
                    else
                    {
                        offset = labelBounds.width / 2;
                    }
                }

                // A null origin counts as 0.
                double origin = xAxisView._getAcutalOrigin() == null ? 0 : (double)xAxisView._getAcutalOrigin();

                // When the target value lies below the origin, the horizontal side is mirrored, so
                // a label at 20 with origin 0 keeps its side and a label at -5 flips.
                if (origin > targetValue)
                {
                    offset = -offset;
                }

                anchor.x += offset;
            }
            else
            {
                // With swapped axes the same rules apply on the other axis: placement picks the
                // left or right edge and position shifts by half the height.
                if (labelOptions.placement != dzh.Center)
                {
                    if ((labelOptions.placement == dzh.Bottom) == (groupView._xAxisView()._scaleModel._getReversed() == false))
                    {
                        anchor.x = labelBounds.left;
                    }
                    else
                    {
                        anchor.x = labelBounds.right;
                    }
                }

                double offset = 0;

                if (labelOptions.position != GrapeCity.DataVisualization.Options.AnnotationPosition.Center)
                {
                    if ((labelOptions.position == GrapeCity.DataVisualization.Options.AnnotationPosition.Right) == (groupView._yAxisView()._scaleModel._getReversed() == false))
                    {
                        offset = labelBounds.height / 2;
                    }
                    else
                    {
                        offset = -labelBounds.height / 2;
                    }
                }

                double origin = xAxisView._getAcutalOrigin() == null ? 0 : (double)xAxisView._getAcutalOrigin();

                if (origin > targetValue)
                {
                    offset = -offset;
                }

                anchor.y += offset;
            }

            _translate(target.x - anchor.x, target.y - anchor.y);

            // After positioning, the default adjustment policy gets the label and its bounds along
            // with the plot-area rectangle.
            LabelAdjustmentPolicy._defaultLabelAdjustmentPolicy().adjustLabel(this, bounds, groupView._getCartesianPlotView()._getLayoutView()._getPlotAreaView()._getRectangle());
        }

        /// <summary>
        /// Never reports a hit, so the label takes no part in hit testing.
        /// </summary>
        public IHitTestResult _hitTest(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter)
        {
            return null;
        }

        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer renderer, IRenderContext context)
        {
            // Draws nothing until _layout has measured the terms.
            if (bounds != null)
            {
                foreach (var expression in expressionItems)
                {
                    if (expression != null)
                    {
                        expression.render(renderer);
                    }
                }
            }
        }

        /// <summary>
        /// Stacks terms vertically: each is previewed with the resolved style, then moved down by
        /// the height above it plus its own height. Heights 10 and 12 shift the terms by 10 and 22
        /// and give a total height of 22.
        /// </summary>
        protected IRectangle MeasureExpressions(IChartRenderer renderer, List<FormulaTerm> items)
        {
            double width = 0, height = 0;

            foreach (var expression in items)
            {
                if (expression != null)
                {
                    expression.preview(renderer, BuildTextStyle());

                    IRectangle size = expression.CopyBounds();

                    // Width is combined from the running width and each term's width through
                    // MathHelper.huv.
                    width = MathHelper.huv(width, size.width);

                    expression.translate(0, height + size.height);

                    height += size.height;
                }
            }

            // Centring always applies to expressionItems, not the items argument.
            CenterExpressions(expressionItems, width);

            // The rectangle starts at the origin; _layout later moves it into place.
            return GeometryFactory.buildRectangle(0, 0, width, height);
        }

        private IStyle2 BuildTextStyle()
        {
            // Resolves labelOptions.textStyle through the trendline expression style policy, built
            // from the plot's plugins and the overlay's plugin collection, for this owner view.
            var textStyle = labelOptions.textStyle;

            var config = _cartesianFunctionalTrendlineOverlayItemView()._cartesianTrendlineOverlayView()._getOverlayDefinition();

            var static_external = TrendlineTextStylePolicyPlugin._defaultBuildInTrendlineExpressionTextStylePolicyBuilders();

            return static_external._trendlineExpressionTextStylePolicy(config._getPlotDefinition()._plotConfigOption.plugins, config._pluginCollection)._getTextStyle(textStyle, _cartesianFunctionalTrendlineOverlayItemView());
        }

        /// <summary>
        /// Shifts each term right by half the leftover space; with width 100 and a 60-wide term,
        /// the shift is 20.
        /// </summary>
        private void CenterExpressions(List<FormulaTerm> items, double width)
        {
            foreach (var expression in items)
            {
                if (expression != null)
                {
                    IRectangle box = expression.CopyBounds();

                    expression.translate((width - box.width) / 2, 0);
                }
            }
        }

        /// <summary>
        /// Picks one of eight box points (corners and edge midpoints) by how the reference point
        /// lies relative to the box centre. Center returns the centre, Left returns the point
        /// opposite the nearest one, and any other position returns the nearest one.
        /// </summary>
        private IPoint2 CalculateAnchor(IRectangle rect, IPoint2 reference, GrapeCity.DataVisualization.Options.AnnotationPosition position)
        {
            IPoint2 center = rect.center;

            if (position == GrapeCity.DataVisualization.Options.AnnotationPosition.Center)
            {
                return center;
            }

            // Entry i is a unit step from the centre toward corners[i], so the nearest step to the
            // reference names the box point facing it.
            List<IPoint2> directions = new List<IPoint2>()
            {
                GeometryFactory.buildPoint(center.x - 1, center.y - 1),
                GeometryFactory.buildPoint(center.x - 1, center.y),
                GeometryFactory.buildPoint(center.x - 1, center.y + 1),
                GeometryFactory.buildPoint(center.x, center.y + 1),
                GeometryFactory.buildPoint(center.x + 1, center.y + 1),
                GeometryFactory.buildPoint(center.x + 1, center.y),
                GeometryFactory.buildPoint(center.x + 1, center.y - 1),
                GeometryFactory.buildPoint(center.x, center.y - 1)
            };

            List<IPoint2> corners = new List<IPoint2>()
            {
                GeometryFactory.buildPoint(rect.left, rect.top),
                GeometryFactory.buildPoint(rect.left, center.y),
                GeometryFactory.buildPoint(rect.left, rect.bottom),
                GeometryFactory.buildPoint(center.x, rect.bottom),
                GeometryFactory.buildPoint(rect.right, rect.bottom),
                GeometryFactory.buildPoint(rect.right, center.y),
                GeometryFactory.buildPoint(rect.right, rect.top),
                GeometryFactory.buildPoint(center.x, rect.top)
            };

            if (position == GrapeCity.DataVisualization.Options.AnnotationPosition.Left)
            {
                // Adding 4 modulo 8 gives the opposite point: a reference up and to the left gives
                // index 0, the top-left point, which Left turns into index 4, the bottom-right
                // point.
                return ArrayExtensions.Get(corners, (FindNearestIndex(directions, reference) + 4) % 8);
            }

            return ArrayExtensions.Get(corners, FindNearestIndex(directions, reference));
        }

        /// <summary>
        /// Compares squared distances; ties keep the earlier index, and an empty list returns 0.
        /// </summary>
        private double FindNearestIndex(List<IPoint2> points, IPoint2 target)
        {
            double nearest = double.MaxValue, index = 0, distance;

            for (int i = 0; i < points.Count; i += 1)
            {
                var point = ArrayExtensions.Get(points, i);

                distance = (target.x - point.x) * (target.x - point.x) + (target.y - point.y) * (target.y - point.y);

                if (distance < nearest)
                {
                    nearest = distance; index = i;
                }
            }

            return index;
        }
    }
}
