/*
 * Lays out, draws, animates and hit-tests one stock data point as up to three line segments: a
 * vertical bar spanning the lowest to highest scaled value, a tick to the left at the open value
 * and a tick to the right at the close value. ResetLayoutData turns the model's high, low, open
 * and close through the axis scales into six endpoint fields, and _refresh then derives the point
 * rectangle and small hit boxes from them. Drawing, hit testing, _contains, adorner locations and
 * trackers all read those fields, so layout must run first. _runUpdateAnimation overwrites the
 * endpoints with positions interpolated between two caches.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class StockPointView : CandlestickPoint2, IHighLowSource, CandleData, IPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, IBoundable, IBoundingRectangleProvider, IEvaluationContext, ITokenValueProvider, IIdentifierResolver, ITemplateFormatter, ISwapAxesProvider, IAxisModeProvider, IShapeView, IUpdateAnimatedView, ICachedShapeView, IStockShape, IShapeDrawer, IStyleProvider, IDrawable
    {
        /// <summary>
        /// Hit boxes rebuilt by _refresh from the endpoints: a 10 by 10 square around each bar end,
        /// a 5-high strip along each tick, and a 10-wide box along the whole bar. Each stays null
        /// when its endpoints are missing.
        /// </summary>
        private IRectangle highLowStartBounds;

        private IRectangle highLowEndBounds;

        private IRectangle openBounds;

        private IRectangle closeBounds;

        private IRectangle highLowBounds;

        /// <summary>
        /// Segment endpoints in scaled plot coordinates, set by ResetLayoutData or by
        /// _runUpdateAnimation. A null endpoint makes drawing, hit boxes, adorners and trackers
        /// skip that segment.
        /// </summary>
        private IPoint2 highLowStart;

        private IPoint2 highLowEnd;

        private IPoint2 openStart;

        private IPoint2 openEnd;

        private IPoint2 closeStart;

        private IPoint2 closeEnd;

        public StockPointView(ICartesianSeriesView seriesView, ICandlestickPoint point, int index) : base(seriesView, point, index)
        {
        }

        /// <summary>
        /// Returns the view itself as its own shape drawer, so Draw reaches _drawShape through this
        /// accessor.
        /// </summary>
        public IShapeDrawer _getGraphicsShape() => this;

        /// <summary>
        /// The six getters expose the endpoint fields as read-only points; the rest of this class
        /// reads endpoints through them or through the fields directly.
        /// </summary>
        public IReadOnlyPoint _getHighLowStart() => highLowStart;

        public IReadOnlyPoint _getHighLowEnd() => highLowEnd;

        public IReadOnlyPoint _getOpenStart() => openStart;

        public IReadOnlyPoint _getOpenEnd() => openEnd;

        public IReadOnlyPoint _getCloseStart() => closeStart;

        public IReadOnlyPoint _getCloseEnd() => closeEnd;

        /// <summary>
        /// Starts from the computed style and lets ApplyExternalStyle modify it, so any external
        /// style is layered over the calculated one before it is returned.
        /// </summary>
        public IStyle2 _getStyle(IRenderContext context)
        {
            IStyle2 style = _calculateStyle(context);
            ApplyExternalStyle(style);
            return style;
        }

        /// <summary>
        /// Wraps the drawing in a beginTransform / restoreTransform pair and clears the renderer
        /// style before applying this point's style, so state left by an earlier shape does not
        /// carry over. Each of the three segments is drawn only when both of its endpoints exist; a
        /// point with only a close value draws just the right tick.
        /// </summary>
        public void _drawShape(IChartRenderer renderer, IRenderContext context)
        {
            renderer.beginTransform();
            StyleBuilder._clearStyle(renderer);
            StyleBuilder._applyStyle(renderer, _getStyle(context));
            if (highLowStart != null)
            {
                if (highLowEnd != null)
                {
                    renderer.drawLine(highLowStart.x, highLowStart.y, highLowEnd.x, highLowEnd.y, null, null);
                }
            }

            if (openStart != null)
            {
                if (openEnd != null)
                {
                    renderer.drawLine(openStart.x, openStart.y, openEnd.x, openEnd.y, null, null);
                }
            }

            if (closeStart != null)
            {
                if (closeEnd != null)
                {
                    renderer.drawLine(closeStart.x, closeStart.y, closeEnd.x, closeEnd.y, null, null);
                }
            }

            renderer.restoreTransform();
        }

        /// <summary>
        /// The cache is built from this view, which holds the six endpoints the update animation
        /// later interpolates between.
        /// </summary>
        public IAnimationCache _getCache() => new HighLowPoints(this);

        /// <summary>
        /// Animates only when both caches are present and both are IHighLowPoints; in every other
        /// case it returns before touching any field. Each segment is interpolated only when all
        /// four of its endpoints (start and end in both caches) exist; otherwise that segment keeps
        /// its current endpoints. For example, with progress 0.5 and a bar start moving from y 100
        /// to y 60, highLowStart gets y 80 if InterpolatePoint blends linearly.
        /// </summary>
        public void _runUpdateAnimation(IAnimationCache from, IAnimationCache to, double progress)
        {
            IHighLowPoints fromPoints = default(IHighLowPoints), toPoints = default(IHighLowPoints);
            if (from != null && to == null)
            {
                return;
            }

            if (from == null && to != null)
            {
                return;
            }

            if (from == null && to == null)
            {
                return;
            }

            if (!(from is IHighLowPoints))
            {
                return;
            }

            if (!(to is IHighLowPoints))
            {
                return;
            }

            fromPoints = from as IHighLowPoints;
            toPoints = to as IHighLowPoints;
            if (fromPoints._getHighLowStart() != null && fromPoints._getHighLowEnd() != null && toPoints._getHighLowStart() != null && toPoints._getHighLowEnd() != null)
            {
                highLowStart = ChartInterpolation.InterpolatePoint(fromPoints._getHighLowStart(), toPoints._getHighLowStart(), progress);
                highLowEnd = ChartInterpolation.InterpolatePoint(fromPoints._getHighLowEnd(), toPoints._getHighLowEnd(), progress);
            }

            if (fromPoints._getOpenStart() != null && fromPoints._getOpenEnd() != null && toPoints._getOpenStart() != null && toPoints._getOpenEnd() != null)
            {
                openStart = ChartInterpolation.InterpolatePoint(fromPoints._getOpenStart(), toPoints._getOpenStart(), progress);
                openEnd = ChartInterpolation.InterpolatePoint(fromPoints._getOpenEnd(), toPoints._getOpenEnd(), progress);
            }

            if (fromPoints._getCloseStart() != null && fromPoints._getCloseEnd() != null && toPoints._getCloseStart() != null && toPoints._getCloseEnd() != null)
            {
                closeStart = ChartInterpolation.InterpolatePoint(fromPoints._getCloseStart(), toPoints._getCloseStart(), progress);
                closeEnd = ChartInterpolation.InterpolatePoint(fromPoints._getCloseEnd(), toPoints._getCloseEnd(), progress);
            }

            // Adorner positions derive from the endpoints, so they are rebuilt after the endpoints
            // change.
            ResetAdornerLocations();
        }

        /// <summary>
        /// Yields null when the plot view is not a StockPlotView.
        /// </summary>
        protected StockPlotView GetStockPlotView() => _getPlotView() as StockPlotView;

        public override void Draw(IChartRenderer renderer, IRenderContext context)
        {
            _getGraphicsShape()._drawShape(renderer, context);
        }

        /// <summary>
        /// A point is only hit on its own z level; any other level returns null without consulting
        /// the base class. Bar-end squares are checked first, then the open tick, then the close
        /// tick, and the chosen box selects the part name passed to CreatePointView.
        /// </summary>
        public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
        {
            IRectangle tickBounds = default(IRectangle), markerBounds = default(IRectangle);
            if (_zLevel != zLevel)
            {
                return null;
            }

            // When the point lies in both end squares, as happens on a short bar, the end whose
            // endpoint is nearer wins; a tie picks the start square.
            IRectangle startBounds = highLowStartBounds;
            if (startBounds != null && startBounds.contains(point))
            {
                markerBounds = startBounds;
            }

            if (highLowEndBounds != null && highLowEndBounds.contains(point))
            {
                markerBounds = highLowEndBounds;
            }

            if (startBounds != null && highLowEndBounds != null && startBounds.contains(point) && highLowEndBounds.contains(point))
            {
                double startDistance = GetDistance(point, _getHighLowStart());
                double endDistance = GetDistance(point, _getHighLowEnd());
                markerBounds = startDistance <= endDistance ? startBounds : highLowEndBounds;
            }

            // The open tick is tested before the close tick, so where both strips contain the
            // point the open tick wins.
            if (openBounds != null && openBounds.contains(point))
            {
                tickBounds = openBounds;
            }
            else if (closeBounds != null && closeBounds.contains(point))
            {
                tickBounds = closeBounds;
            }

            string part;
            IHitTestResult result;
            // A tick hit takes priority over an end-square hit: open gives "Target" and close
            // gives "Point". An end-square hit alone gives "HighLow" for the start square and
            // "Open" for the end square, and a hit only on the bar box gives no part name.
            if (tickBounds != null && markerBounds != null)
            {
                part = (object)tickBounds == (object)openBounds ? "Target" : "Point";
                result = CreatePointView(point, part);
            }
            else if (tickBounds != null)
            {
                result = CreatePointView(point, (object)tickBounds == (object)openBounds ? "Target" : "Point");
            }
            else if (markerBounds != null)
            {
                result = CreatePointView(point, (object)markerBounds == (object)startBounds ? "HighLow" : "Open");
            }
            else if (highLowBounds != null && highLowBounds.contains(point))
            {
                result = CreatePointView(point, null);
            }
            else
            {
                result = null;
            }

            // Once a box is hit, the filter decides alone: a rejected result returns null and does
            // not fall back to the base hit test. Only a miss on every box reaches the base class.
            if (result != null)
            {
                if (filter == null)
                {
                    return result;
                }

                if (filter != null)
                {
                    if (filter.predicate(result))
                    {
                        return result;
                    }
                }

                return null;
            }

            return base._hitTest(point, zLevel, filter);
        }

        /// <summary>
        /// Euclidean distance between two points; from (0,0) to (3,4) it returns 5.
        /// </summary>
        private double GetDistance(IReadOnlyPoint from, IReadOnlyPoint to)
        {
            double dx = to.x - from.x;
            double dy = to.y - from.y;
            return MathHelper.sqrt(dx * dx + dy * dy);
        }

        /// <summary>
        /// Lists the outer ends of the shape in the order bar start, open-tick start, close-tick
        /// end, bar end, skipping any that are null. The list is empty when layout produced no
        /// endpoints.
        /// </summary>
        protected override System.Collections.Generic.List<IPoint2> CreateAdornerLocations()
        {
            System.Collections.Generic.List<IPoint2> locations = new System.Collections.Generic.List<IPoint2>();
            if (_getHighLowStart() != null)
            {
                // A separate point is built from each read-only endpoint, so the list holds its
                // own points rather than the endpoint fields.
                ArrayExtensions.Append(locations, EmptyRectangleFactory._buildPointFromReadOnlyPoint(_getHighLowStart()));
            }

            if (_getOpenStart() != null)
            {
                ArrayExtensions.Append(locations, EmptyRectangleFactory._buildPointFromReadOnlyPoint(_getOpenStart()));
            }

            if (_getCloseEnd() != null)
            {
                ArrayExtensions.Append(locations, EmptyRectangleFactory._buildPointFromReadOnlyPoint(_getCloseEnd()));
            }

            if (_getHighLowEnd() != null)
            {
                ArrayExtensions.Append(locations, EmptyRectangleFactory._buildPointFromReadOnlyPoint(_getHighLowEnd()));
            }

            return locations;
        }

        /// <summary>
        /// Returns a HighLowLabel only when the point has data label content; with no label
        /// content, no label view is created.
        /// </summary>
        public override ILabelView _createDataLabelView(DataLabelModel labelModel)
        {
            ITextContent label = _dataLabel();
            if (label != null)
            {
                return new HighLowLabel<StockPointView, DataLabelModel>(this, label, labelModel);
            }

            return null;
        }

        /// <summary>
        /// The x centre is the group's scale value, and the shape spans minDistance times the width
        /// percentage around it. For example, x value 3, minDistance 1 and percentage 0.6 give left
        /// 2.7 and right 3.3 before both are scaled to plot coordinates.
        /// </summary>
        protected override void ResetLayoutData(IChartRenderer renderer, IRenderContext context)
        {
            base.ResetLayoutData(renderer, context);
            System.Nullable<double> high = model._getHigh();
            System.Nullable<double> low = model._getLow();
            System.Nullable<double> open = model._getOpen();
            System.Nullable<double> close = model._getClose();
            var plotView = GetStockPlotView();
            // With no minimum distance between dimension values, a distance of 1 is used.
            double minDistance = plotView._minDistanceInDimensionValues() == null ? 1 : (double)plotView._minDistanceInDimensionValues().Value;
            var xAxis = plotView._xAxisView();
            var yAxis = plotView._yAxisView();
            var xValue = GetCartesianGroupView()._getXScaleValue(this);
            // A missing x value or an unscalable left or right edge returns early, so the
            // endpoints, _refresh and registration in the plot's visual views are all skipped for
            // this pass.
            if (xValue == null)
            {
                return;
            }

            double left = (double)xValue.Value - 0.5 * minDistance * plotView._getStockShapeWidthPercentage();
            double right = left + minDistance * plotView._getStockShapeWidthPercentage();
            System.Nullable<double> scaledLeft = xAxis._scaleModel._value(left);
            System.Nullable<double> scaledRight = xAxis._scaleModel._value(right);
            if (scaledLeft == null || scaledRight == null || NumberUtil.isNaN(scaledLeft) || NumberUtil.isNaN(scaledRight))
            {
                return;
            }

            left = (double)scaledLeft.Value;
            right = (double)scaledRight.Value;
            double center = (left + right) / 2;
            // Each missing or unscalable y value becomes NaN, so the filter below drops it from
            // the bar range.
            var scaledHigh = yAxis._scaleModel._value(high);
            double highY = scaledHigh != null ? (double)scaledHigh.Value : double.NaN;
            var scaledLow = yAxis._scaleModel._value(low);
            double lowY = scaledLow != null ? (double)scaledLow.Value : double.NaN;
            var scaledOpen = yAxis._scaleModel._value(open);
            double openY = scaledOpen != null ? (double)scaledOpen.Value : double.NaN;
            var scaledClose = yAxis._scaleModel._value(close);
            double closeY = scaledClose != null ? (double)scaledClose.Value : double.NaN;
            // The bar runs from the smallest to the largest of the scaled high, low, open and
            // close that are present, so it still spans the open and close when they fall outside
            // high and low. With every value NaN the list is empty and no bar endpoints are set.
            System.Collections.Generic.List<double> values = ArrayExtensions.filter(new System.Collections.Generic.List<double> { highY, lowY, openY, closeY }, value => !NumberUtil.isNaN(value));
            double minY = values.Count > 0 ? MathHelper.min(ArrayExtensions.toArray(values)) : double.NaN;
            double maxY = values.Count > 0 ? MathHelper.max(ArrayExtensions.toArray(values)) : double.NaN;
            // Endpoints are assigned only for values that are present; when a value is NaN, the
            // matching fields keep whatever they already held.
            if (!NumberUtil.isNaN(center) && !NumberUtil.isNaN(minY))
            {
                highLowStart = GeometryFactory.buildPoint(center, minY);
            }

            if (!NumberUtil.isNaN(center) && !NumberUtil.isNaN(maxY))
            {
                highLowEnd = GeometryFactory.buildPoint(center, maxY);
            }

            if (!NumberUtil.isNaN(center) && !NumberUtil.isNaN(openY) && !NumberUtil.isNaN(openY))
            {
                // The open tick runs from half the scaled width left of centre to the centre, and
                // the close tick from the centre to half the width right of it. With scaled edges
                // 40 and 60, the centre is 50 and the open tick spans x 40 to 50.
                openStart = GeometryFactory.buildPoint(center - MathHelper.abs(right - left) / 2, openY);
                openEnd = GeometryFactory.buildPoint(center, openY);
            }

            if (!NumberUtil.isNaN(center) && !NumberUtil.isNaN(closeY) && !NumberUtil.isNaN(right) && !NumberUtil.isNaN(left))
            {
                closeStart = GeometryFactory.buildPoint(center, closeY);
                closeEnd = GeometryFactory.buildPoint(center + MathHelper.abs(right - left) / 2, closeY);
            }

            // The order matters: adorners and the rectangle and hit boxes built by _refresh depend
            // on the new endpoints, and only then is the view added to the plot's visual views.
            ResetAdornerLocations();
            _refresh();
            ArrayExtensions.Append(plotView._visualViews, this);
        }

        /// <summary>
        /// Collects tracker shapes for every non-null tracker in the plot configuration, flattening
        /// each tracker's list into one result. No configured trackers give an empty list.
        /// </summary>
        public override System.Collections.Generic.List<ITrackerRenderable> _tracker()
        {
            System.Collections.Generic.List<ITrackerRenderable> result = new System.Collections.Generic.List<ITrackerRenderable>();
            System.Collections.Generic.List<ITracker> trackers = _getPlotDefinition()._plotConfigOption.trackers;
            if (trackers == null || trackers.Count == 0)
            {
                return result;
            }

            foreach (var tracker in trackers)
            {
                if (tracker == null)
                {
                    continue;
                }

                var shapes = CreateTrackers(tracker);
                if (shapes != null && shapes.Count > 0)
                {
                    ArrayExtensions.forEach(shapes, shape => ArrayExtensions.Append(result, shape));
                }
            }

            return result;
        }

        /// <summary>
        /// Trackers exist only when the x axis view is a label axis. Hover produces up to four line
        /// shapes and click produces one; any other tracker type, or a non-label axis, returns null
        /// and contributes nothing.
        /// </summary>
        private System.Collections.Generic.List<ITrackerRenderable> CreateTrackers(ITracker tracker)
        {
            if ((_getPlotView() as CartesianPlotView3)._xAxisView() is ILabelAxisView)
            {
                if (tracker.type == TrackerType.Hover)
                {
                    return CreateHoverTrackers(tracker);
                }
                else if (tracker.type == TrackerType.Click)
                {
                    return new System.Collections.Generic.List<ITrackerRenderable>() { CreateClickTracker(tracker) };
                }
            }

            return null;
        }

        /// <summary>
        /// Builds up to four hover zones from top to bottom of the shape, each paired with a guide
        /// line across the plot rectangle. The line is horizontal at the segment's y, or vertical
        /// at the zone's right edge when axes are swapped.
        /// </summary>
        private System.Collections.Generic.List<ITrackerRenderable> CreateHoverTrackers(ITracker tracker)
        {
            ILabelAxisView axis = (_getPlotView() as CartesianPlotView3)._xAxisView() as ILabelAxisView;
            System.Collections.Generic.List<ITrackerRenderable> shapes = new System.Collections.Generic.List<ITrackerRenderable>();
            IRectangle startRect = null, endRect = null, openRect = null, closeRect = null;
            IReadOnlyPoint start = _getHighLowStart();
            // When both ticks exist, the gap between them is split in half so the open and close
            // zones meet without overlapping. With open y 100 and close y 140, the open zone
            // covers 100 to 120. With close y 60, it covers 80 to 100. A lone tick gets a default
            // height of 5.
            if (openStart != null)
            {
                double top, height;
                height = 5;
                top = openStart.y;
                if (closeEnd != null)
                {
                    if (closeEnd.y > openStart.y)
                    {
                        height = MathHelper.abs(closeEnd.y - openStart.y) / 2;
                    }
                    else
                    {
                        top = closeEnd.y + MathHelper.abs(closeEnd.y - openStart.y) / 2;
                        height = MathHelper.abs(closeEnd.y - openStart.y) / 2;
                    }
                }

                // The open zone starts at the open tick's left end and takes the full width of the
                // point rectangle.
                openRect = GeometryFactory.buildRectangle(openStart.x, top, _getRectangle().width, height);
                IPoint2 from, to;
                from = GeometryFactory.buildPoint(0, 0);
                to = GeometryFactory.buildPoint(0, 0);
                if (_getSwapAxes())
                {
                    double x = openRect.right;
                    from = GeometryFactory.buildPoint(x, axis._plotRect().top);
                    to = GeometryFactory.buildPoint(x, axis._plotRect().bottom);
                }
                else
                {
                    double y = openStart.y;
                    from = GeometryFactory.buildPoint(axis._plotRect().left, y);
                    to = GeometryFactory.buildPoint(axis._plotRect().right, y);
                }

                ArrayExtensions.Append(shapes, new LineShape2(tracker, from, to, openRect));
            }

            if (closeEnd != null)
            {
                double height, top;
                height = 5;
                top = closeEnd.y;
                // Continuing the example, close y 140 puts the close zone at 120 to 140, just
                // below the open zone. Close y 60 puts it at 60 to 80, above the open zone. The
                // zone's right edge sits at the close tick's right end.
                if (openStart != null)
                {
                    if (closeEnd.y > openStart.y)
                    {
                        top = openRect.bottom;
                        height = MathHelper.abs(closeEnd.y - openStart.y) / 2;
                    }
                    else
                    {
                        height = MathHelper.abs(closeEnd.y - openStart.y) / 2;
                    }
                }

                closeRect = GeometryFactory.buildRectangle(closeEnd.x - _getRectangle().width, top, _getRectangle().width, height);
                IPoint2 from, to;
                from = GeometryFactory.buildPoint(0, 0);
                to = GeometryFactory.buildPoint(0, 0);
                if (_getSwapAxes())
                {
                    double x = closeRect.right;
                    from = GeometryFactory.buildPoint(x, axis._plotRect().top);
                    to = GeometryFactory.buildPoint(x, axis._plotRect().bottom);
                }
                else
                {
                    double y = closeEnd.y;
                    from = GeometryFactory.buildPoint(axis._plotRect().left, y);
                    to = GeometryFactory.buildPoint(axis._plotRect().right, y);
                }

                ArrayExtensions.Append(shapes, new LineShape2(tracker, from, to, closeRect));
            }

            // The bar-start zone begins 5 above the start point and reaches down to the higher top
            // of the two tick zones. With no tick zones, it reaches the middle of the point
            // rectangle. Using the absolute value keeps the height positive when the start lies
            // below that boundary.
            if (start != null)
            {
                double bottom, height;
                bottom = _getRectangle().top + _getRectangle().height / 2;
                if (openRect != null && closeRect != null)
                {
                    bottom = MathHelper.minOf(openRect.top, closeRect.top);
                }
                else if (openRect != null || closeRect != null)
                {
                    bottom = openRect != null ? openRect.top : closeRect.top;
                }

                height = MathHelper.abs(start.y - 5 - bottom);
                startRect = GeometryFactory.buildRectangle(_getRectangle().left, start.y - 5, _getRectangle().width, height);
                IPoint2 from, to;
                from = GeometryFactory.buildPoint(0, 0);
                to = GeometryFactory.buildPoint(0, 0);
                if (_getSwapAxes())
                {
                    double x = startRect.right;
                    from = GeometryFactory.buildPoint(x, axis._plotRect().top);
                    to = GeometryFactory.buildPoint(x, axis._plotRect().bottom);
                }
                else
                {
                    double y = start.y;
                    from = GeometryFactory.buildPoint(axis._plotRect().left, y);
                    to = GeometryFactory.buildPoint(axis._plotRect().right, y);
                }

                ArrayExtensions.Append(shapes, new LineShape2(tracker, from, to, startRect));
            }

            // The bar-end zone starts at the lower bottom of the tick zones; a result of 0 is
            // treated as having no tick zones and falls back to the rectangle's middle. Its height
            // is the rectangle height minus the offset from the rectangle top. For example, top
            // 20, height 100 and zone top 70 give height 50, ending at the rectangle bottom.
            if (highLowEnd != null)
            {
                double middle = _getRectangle().top + _getRectangle().height / 2;
                var openBottom = openRect == null ? 0 : openRect.bottom;
                var closeBottom = closeRect == null ? 0 : closeRect.bottom;
                double top = MathHelper.maxOf(openBottom, closeBottom);
                if (top == 0)
                {
                    top = middle;
                }

                double height = _getRectangle().height - MathHelper.abs(_getRectangle().top - top);
                endRect = GeometryFactory.buildRectangle(_getRectangle().left, top, _getRectangle().width, height);
                IPoint2 from, to;
                from = GeometryFactory.buildPoint(0, 0);
                to = GeometryFactory.buildPoint(0, 0);
                if (_getSwapAxes())
                {
                    double x = endRect.right;
                    from = GeometryFactory.buildPoint(x, axis._plotRect().top);
                    to = GeometryFactory.buildPoint(x, axis._plotRect().bottom);
                }
                else
                {
                    double y = highLowEnd.y;
                    from = GeometryFactory.buildPoint(axis._plotRect().left, y);
                    to = GeometryFactory.buildPoint(axis._plotRect().right, y);
                }

                ArrayExtensions.Append(shapes, new LineShape2(tracker, from, to, endRect));
            }

            return shapes;
        }

        /// <summary>
        /// The click zone is the point rectangle extended 5 units upward. Its guide line runs
        /// vertically through the centre unless the alignment is "left" or "right". When axes are
        /// swapped, the line runs horizontally through the zone's vertical middle.
        /// </summary>
        private ITrackerRenderable CreateClickTracker(ITracker tracker)
        {
            ILabelAxisView axis = (_getPlotView() as CartesianPlotView3)._xAxisView() as ILabelAxisView;
            // The rectangle is cloned so growing the zone does not change the point's own
            // rectangle.
            IRectangle rect = _getRectangle().clone();
            rect.top = rect.top - 5;
            rect.height = rect.height + 5;
            IPoint2 from, to;
            from = GeometryFactory.buildPoint(0, 0);
            to = GeometryFactory.buildPoint(0, 0);
            if (!_getSwapAxes())
            {
                string alignment = GetTrackerAlignment();
                double x = rect.left + rect.width / 2;
                if (alignment == "left")
                {
                    x = rect.left;
                }
                else if (alignment == "right")
                {
                    x = rect.left + rect.width;
                }

                from = GeometryFactory.buildPoint(x, axis._plotRect().top);
                to = GeometryFactory.buildPoint(x, axis._plotRect().bottom);
            }
            else
            {
                double y = rect.top + rect.height / 2;
                from = GeometryFactory.buildPoint(axis._plotRect().left, y);
                to = GeometryFactory.buildPoint(axis._plotRect().right, y);
            }

            return new LineShape2(tracker, from, to, rect);
        }

        /// <summary>
        /// Scales open and close on the vertical axis, treating missing values as NaN. It returns
        /// "center" when both are NaN and "top" when only close is NaN. Every other case, including
        /// only open being NaN, returns "bottom".
        /// </summary>
        private global::System.String GetTrackerAlignment()
        {
            var open = model._getOpen();
            var close = model._getClose();
            var axis = (_getPlotView() as CartesianPlotView3)._verticalAxisView();
            var openY = open == null || NumberUtil.isNaN(open) ? new System.Nullable<double>(double.NaN) : axis._scaleModel._value(open);
            var closeY = close == null || NumberUtil.isNaN(close) ? new System.Nullable<double>(double.NaN) : axis._scaleModel._value(close);
            if (NumberUtil.isNaN(openY) && NumberUtil.isNaN(closeY))
            {
                return "center";
            }

            if (NumberUtil.isNaN(closeY) && !NumberUtil.isNaN(openY))
            {
                return "top";
            }

            return "bottom";
        }

        /// <summary>
        /// The point rectangle is the bounding box of all non-null endpoints. For example, a bar
        /// from (50,20) to (50,120) with ticks reaching x 40 and x 60 gives a rectangle at (40,20)
        /// with size 20 by 100. With no endpoints, the previous rectangle is kept.
        /// </summary>
        public void _refresh()
        {
            var xs = new System.Collections.Generic.List<System.Nullable<double>>();
            xs.Add(highLowStart == null ? new System.Nullable<double>() : highLowStart.x);
            xs.Add(highLowEnd == null ? new System.Nullable<double>() : highLowEnd.x);
            xs.Add(openEnd == null ? new System.Nullable<double>() : openEnd.x);
            xs.Add(openStart == null ? new System.Nullable<double>() : openStart.x);
            xs.Add(closeEnd == null ? new System.Nullable<double>() : closeEnd.x);
            xs.Add(closeStart == null ? new System.Nullable<double>() : closeStart.x);
            var ys = new System.Collections.Generic.List<System.Nullable<double>>();
            ys.Add(highLowStart == null ? new System.Nullable<double>() : highLowStart.y);
            ys.Add(highLowEnd == null ? new System.Nullable<double>() : highLowEnd.y);
            ys.Add(openEnd == null ? new System.Nullable<double>() : openEnd.y);
            ys.Add(openStart == null ? new System.Nullable<double>() : openStart.y);
            ys.Add(closeEnd == null ? new System.Nullable<double>() : closeEnd.y);
            ys.Add(closeStart == null ? new System.Nullable<double>() : closeStart.y);
            xs = ArrayExtensions.filter(xs, value => value.HasValue);
            ys = ArrayExtensions.filter(ys, value => value.HasValue);
            if (xs.Count > 0 && ys.Count > 0)
            {
                double minX = MathHelper.min(ArrayExtensions.toArray(xs));
                double minY = MathHelper.min(ArrayExtensions.toArray(ys));
                double maxX = MathHelper.max(ArrayExtensions.toArray(xs));
                double maxY = MathHelper.max(ArrayExtensions.toArray(ys));
                _setRectangle(GeometryFactory.buildRectangle(minX, minY, maxX - minX, maxY - minY));
            }

            // All hit boxes are cleared before rebuilding, so a segment that lost an endpoint
            // loses its box too.
            highLowStartBounds = null;
            IReadOnlyPoint start = _getHighLowStart();
            IReadOnlyPoint end = _getHighLowEnd();
            IReadOnlyPoint tickOpenStart = _getOpenStart();
            IReadOnlyPoint tickOpenEnd = _getOpenEnd();
            IReadOnlyPoint tickCloseStart = _getCloseStart();
            IReadOnlyPoint tickCloseEnd = _getCloseEnd();
            highLowBounds = null;
            highLowEndBounds = null;
            openBounds = null;
            closeBounds = null;
            double size = 5;
            if (start != null)
            {
                highLowStartBounds = GeometryFactory.buildRectangle(start.x - size, start.y - size, size * 2, size * 2);
            }

            if (tickOpenStart != null && tickOpenEnd != null)
            {
                // Tick strips are 5 high and centred on the tick's y. Their width is the signed
                // distance from start x to end x, which is positive for the layout built by
                // ResetLayoutData.
                openBounds = GeometryFactory.buildRectangle(tickOpenStart.x, tickOpenStart.y - size / 2, tickOpenEnd.x - tickOpenStart.x, size);
            }

            if (tickCloseStart != null && tickCloseEnd != null)
            {
                closeBounds = GeometryFactory.buildRectangle(tickCloseStart.x, tickCloseEnd.y - size / 2, tickCloseEnd.x - tickCloseStart.x, size);
            }

            if (end != null)
            {
                highLowEndBounds = GeometryFactory.buildRectangle(end.x - size, end.y - size, size * 2, size * 2);
            }

            if (start != null && end != null)
            {
                // The bar box extends 5 beyond each end. With start (50,20) and end (50,120), it
                // is (45,15) with size 10 by 110. A start below the end would make the height
                // negative.
                highLowBounds = GeometryFactory.buildRectangle(start.x - size, start.y - size, size * 2, end.y - start.y + size * 2);
            }
        }

        /// <summary>
        /// Returns an unrotated rectangle centred on the bounding box of the non-null endpoints and
        /// sized to it; null endpoints are ignored.
        /// </summary>
        public override IShape _shape()
        {
            System.Collections.Generic.List<IReadOnlyPoint> points = new System.Collections.Generic.List<IReadOnlyPoint>();
            points.Add(_getHighLowStart());
            points.Add(_getHighLowEnd());
            points.Add(_getOpenStart());
            points.Add(_getOpenEnd());
            points.Add(_getCloseStart());
            points.Add(_getCloseEnd());
            double minX = double.MaxValue;
            double maxX = double.MinValue;
            double minY = double.MaxValue;
            double maxY = double.MinValue;
            foreach (IReadOnlyPoint point in points)
            {
                if (point == null)
                {
                    continue;
                }

                minX = MathHelper.minOf(point.x, minX);
                maxX = MathHelper.maxOf(point.x, maxX);
                minY = MathHelper.minOf(point.y, minY);
                maxY = MathHelper.maxOf(point.y, maxY);
            }

            return new RotatedRectangle((minX + maxX) / 2, (minY + maxY) / 2, maxX - minX, maxY - minY, 0);
        }

        /// <summary>
        /// One specific interface name is answered with PointRenderer; every other name goes to the
        /// base class.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string name)
        {
            if (name == "SOLDENIX.ActiveReports.Core.Chart.Internal.IDimensionGroup")
            {
                return PointRenderer;
            }

            return base.queryInterface(name);
        }

        /// <summary>
        /// The point is inside the view when any of the five hit boxes built by _refresh contains
        /// it. Unlike _hitTest, this ignores the z level and has no fallback to the base class.
        /// </summary>
        public override bool _contains(double x, double y)
        {
            IPoint2 point = GeometryFactory.buildPoint(x, y);
            IRectangle startBounds = highLowStartBounds;
            if (startBounds != null && startBounds.contains(point))
            {
                return true;
            }

            IRectangle openTickBounds = openBounds;
            if (openTickBounds != null && openTickBounds.contains(point))
            {
                return true;
            }

            IRectangle closeTickBounds = closeBounds;
            if (closeTickBounds != null && closeTickBounds.contains(point))
            {
                return true;
            }

            IRectangle endBounds = highLowEndBounds;
            if (endBounds != null && endBounds.contains(point))
            {
                return true;
            }

            IRectangle barBounds = highLowBounds;
            if (barBounds != null && barBounds.contains(point))
            {
                return true;
            }

            return false;
        }
    }
}
