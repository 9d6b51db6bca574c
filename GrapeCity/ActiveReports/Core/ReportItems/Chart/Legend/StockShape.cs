/*
 * Builds, draws and animates one candlestick glyph for a stock chart: an upper wick line, a lower
 * wick line and a body rectangle, all in pixel coordinates. ResetLayoutData turns the point's
 * high, low, open and close values into that geometry through the axis scale models. It then calls
 * _refresh, which cuts the glyph's vertical extent into stacked hit regions and an outline box.
 * _hitTest, _contains and the tracker builders read those regions, so geometry must be laid out,
 * or animated, before any of them give useful results. Animation callbacks rewrite the same
 * geometry fields from cached snapshots and then reset adorner locations that depend on them.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Implements IShapeDrawer by returning itself from _getGraphicsShape, so Draw ends up in
	/// _drawShape on the same instance.
	/// </summary>
	internal class StockShape : CandlestickPoint2, ICalloutAnchors, CandleData, IPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter,
		IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, IBoundable, IBoundingRectangleProvider, IEvaluationContext, ITokenValueProvider, IIdentifierResolver, ITemplateFormatter, ISwapAxesProvider, IAxisModeProvider, IShapeView, IUpdateAnimatedView, ICachedShapeView, IScaleAnimatedView, IStockShapeGeometry, IShapeDrawer, IStyleProvider, IDrawable
	{
		/// <summary>
		/// Stacked hit bands rebuilt by _refresh. _hitTest maps a band's position in this list to a
		/// tooltip text, _contains tests every band, and the edge trackers read bands by index. The
		/// list starts empty, so before _refresh runs, _contains returns false.
		/// </summary>
		private System.Collections.Generic.List<IRectangle> hitRegions;

		/// <summary>
		/// Body-wide box spanning the padded top and bottom of the whole glyph, set by _refresh and
		/// used by CreateCenterTracker; it stays null until _refresh gets past its early return.
		/// </summary>
		private IRectangle outlineBounds;

		public const double __padding = 10.0;

		/// <summary>
		/// Upper wick runs from topStart (the high, or the body top when high is missing) down to
		/// topEnd (the body top); the lower wick mirrors this with the low. Each pair stays null
		/// until layout or animation sets it.
		/// </summary>
		private IPoint2 topStart;

		private IPoint2 topEnd;

		private IPoint2 bottomStart;

		private IPoint2 bottomEnd;

		/// <summary>
		/// Body rectangle between the open and close y values; it has zero height when only one of
		/// them is usable.
		/// </summary>
		private IRectangle middleRect;

		public StockShape(ICartesianSeriesView seriesView, ICandlestickPoint point, int index) : base(seriesView, point, index)
		{
			hitRegions = new System.Collections.Generic.List<IRectangle>();
		}

		public IShapeDrawer _getGraphicsShape()
		{
			return this;
		}

		public IReadOnlyPoint _getTopStart()
		{
			return topStart;
		}

		public IReadOnlyPoint _getTopEnd()
		{
			return topEnd;
		}

		public IReadOnlyPoint _getBottomStart()
		{
			return bottomStart;
		}

		public IReadOnlyPoint _getBottomEnd()
		{
			return bottomEnd;
		}

		public IReadOnlyRectangle _getMiddleRect()
		{
			return middleRect;
		}

		/// <summary>
		/// The external style is applied to the freshly calculated style object after calculation,
		/// so its settings win over the calculated ones.
		/// </summary>
		public IStyle2 _getStyle(IRenderContext context)
		{
			IStyle2 style = _calculateStyle(context);
			ApplyExternalStyle(style);
			return style;
		}

		/// <summary>
		/// Draws inside a beginTransform/restoreTransform pair, clearing the renderer style before
		/// applying this shape's style so nothing from the previous element is used.
		/// </summary>
		public void _drawShape(IChartRenderer renderer, IRenderContext context)
		{
			renderer.beginTransform();
			StyleBuilder._clearStyle(renderer);
			StyleBuilder._applyStyle(renderer, _getStyle(context));
			// A wick is drawn only when both its endpoints exist.
			if (topStart != null && topEnd != null)
			{
				if (!topStart.equalsWith(topEnd))
				{
					renderer.drawLine(topStart.x, topStart.y, topEnd.x, topEnd.y, null, null);
				}
				else if (middleRect == null || topStart.y != middleRect.top)
				{
					renderer.drawLine(topStart.x, topStart.y, topEnd.x, topEnd.y + EmbeddedArrays.GetDouble(1), null, null);
				}
			}
			if (bottomStart != null && bottomEnd != null)
			{
				if (!bottomStart.equalsWith(bottomEnd))
				{
					renderer.drawLine(bottomStart.x, bottomStart.y, bottomEnd.x, bottomEnd.y, null, null);
				}
				else if (middleRect == null || bottomStart.y != middleRect.bottom)
				{
					renderer.drawLine(bottomStart.x, bottomStart.y, bottomEnd.x, bottomEnd.y + EmbeddedArrays.GetDouble(1), null, null);
				}
			}
			if (middleRect != null)
			{
				IRectangle body = middleRect;
				// A flat body, as when only open or only close is known, is drawn as a horizontal
				// line across the body width instead of a rectangle.
				if (body.height != EmbeddedArrays.GetDouble(0))
				{
					renderer.drawRect(body.left, body.top, body.width, body.height, null, null);
				}
				else
				{
					renderer.drawLine(body.left, body.top, body.left + body.width, body.top, null, null);
				}
			}
			renderer.restoreTransform();
		}

		/// <summary>
		/// Snapshot handed back to the animation system as the previous or current cache in the
		/// animation callbacks below.
		/// </summary>
		public IAnimationCache _getCache()
		{
			return new CalloutShape(this);
		}

		/// <summary>
		/// Two modes. With no previous cache, the body grows into the target rectangle. With two
		/// CandleShape caches, each part is interpolated only when both caches have it; otherwise
		/// that part keeps its current value. Any other combination leaves the geometry unchanged.
		/// </summary>
		public void _runUpdateAnimation(IAnimationCache previous, IAnimationCache current, double progress)
		{
			CandleShape from;
			CandleShape to;
			if (previous == null && current != null)
			{
				to = (current as CandleShape);
				if (to == null)
				{
					return;
				}
				IRectangle rect = to._getRectangle();
				if (rect == null)
				{
					return;
				}
				// At progress 1 the offsets vanish and width and height equal the target's, so the
				// body lands exactly on the target. At progress 0 the body has zero size. Only the
				// body is animated here; the wicks are left as they are.
				middleRect = GeometryFactory.buildRectangle(rect.left + (EmbeddedArrays.GetDouble(1) - progress) * rect.width / EmbeddedArrays.GetDouble(24), rect.top + (EmbeddedArrays.GetDouble(1) - progress) * rect.height / EmbeddedArrays.GetDouble(24), rect.width * progress, rect.height * progress);
				// Adorner locations are derived from middleRect and the wicks, so they must be
				// recomputed after every geometry change.
				ResetAdornerLocations();
				return;
			}
			if (previous != null && current != null && previous is CandleShape && current is CandleShape)
			{
				from = (previous as CandleShape);
				to = (current as CandleShape);
				if (from._getTopLineStart() != null && from._getTopLineEnd() != null && to._getTopLineStart() != null && to._getTopLineEnd() != null)
				{
					topStart = ChartInterpolation.InterpolatePoint(from._getTopLineStart(), to._getTopLineStart(), progress);
					topEnd = ChartInterpolation.InterpolatePoint(from._getTopLineEnd(), to._getTopLineEnd(), progress);
				}
				if (from._getBottomLineStart() != null && from._getBottomLineEnd() != null && to._getBottomLineStart() != null && to._getBottomLineEnd() != null)
				{
					bottomStart = ChartInterpolation.InterpolatePoint(from._getBottomLineStart(), to._getBottomLineStart(), progress);
					bottomEnd = ChartInterpolation.InterpolatePoint(from._getBottomLineEnd(), to._getBottomLineEnd(), progress);
				}
				if (from._getRectangle() != null && to._getRectangle() != null)
				{
					middleRect = ChartInterpolation.InterpolateRectangle(from._getRectangle(), to._getRectangle(), progress);
				}
				ResetAdornerLocations();
			}
		}

		/// <summary>
		/// Multiplies the cached body height by scale and moves the top by (scale − 1) × height
		/// divided by a table constant. At scale 1 the cached rectangle is reproduced unchanged.
		/// The wicks are not touched.
		/// </summary>
		public void _runPercentageScaleAnimation(IAnimationCache cache, double scale)
		{
			if (cache is CandleShape)
			{
				CandleShape shape = (cache as CandleShape);
				IRectangle rect = shape._getRectangle();
				if (rect == null)
				{
					return;
				}
				middleRect = GeometryFactory.buildRectangle(rect.left, rect.top - (scale - EmbeddedArrays.GetDouble(1)) * rect.height / EmbeddedArrays.GetDouble(24), rect.width, rect.height * scale);
				ResetAdornerLocations();
			}
		}

		/// <summary>
		/// Adds pixels to the cached body height and moves the top up by pixels divided by a table
		/// constant; pixels = 0 reproduces the cached rectangle.
		/// </summary>
		public void _runPixelScaleAnimation(IAnimationCache cache, double pixels)
		{
			if (cache is CandleShape)
			{
				CandleShape shape = (cache as CandleShape);
				IRectangle rect = shape._getRectangle();
				if (rect == null)
				{
					return;
				}
				middleRect = GeometryFactory.buildRectangle(rect.left, rect.top - pixels / EmbeddedArrays.GetDouble(24), rect.width, rect.height + pixels);
				ResetAdornerLocations();
			}
		}

		/// <summary>
		/// Recomputes all geometry for the current axes. It runs the base layout first, then scales
		/// the point's x and its four y values, builds the wicks and body, and then refreshes
		/// adorners and hit regions. Last, it appends this shape to the plot's visual views, which
		/// happens on every call that gets past the scale checks.
		/// </summary>
		protected override void ResetLayoutData(IChartRenderer renderer, IRenderContext context)
		{
			base.ResetLayoutData(renderer, context);
			ICalloutPresenter plotView = _getPlotView() as ICalloutPresenter;
			IAxisView yAxis = plotView._yAxisView();
			IAxisView xAxis = plotView._xAxisView();
			double? low = model._getLow();
			double? high = model._getHigh();
			double? open = model._getOpen();
			double? close = model._getClose();
			double? minDistance = plotView._minDistanceInDimensionValues();
			double distanceValue;
			// When the plot reports no minimum distance between x values, a table constant is used
			// as the slot width.
			if (minDistance != null)
			{
				distanceValue = (double)minDistance;
			}
			else
			{
				distanceValue = EmbeddedArrays.GetDouble(1);
			}
			double distance = distanceValue;
			double? scaleValue = GetCartesianGroupView()._getXScaleValue(this);
			// Without an x scale value the method returns early. The previous geometry and hit
			// regions remain, and the shape is not added to the visual views.
			if (scaleValue == null)
			{
				return;
			}
			double? xValue = scaleValue;
			// Left and right are first computed in data units: the body is distance × width
			// percentage wide, for example 1 × 0.6 = 0.6 units, offset from x by a table fraction
			// of that width. They are then mapped to pixels.
			double left = (double)xValue - EmbeddedArrays.GetDouble(27) * distance * plotView._getStockShapeWidthPercentage();
			double right = left + distance * plotView._getStockShapeWidthPercentage();
			double? scaledLeft = xAxis._scaleModel._value(new double?(left));
			double? scaledRight = xAxis._scaleModel._value(new double?(right));
			// Layout continues only when both edges map to real numbers.
			if (scaledLeft != null && scaledRight != null && !NumberUtil.isNaN(scaledLeft) && !NumberUtil.isNaN(scaledRight))
			{
				left = (double)scaledLeft;
				right = (double)scaledRight;
				double?[] scaled = new double?[]
				{
					yAxis._scaleModel._value(high),
					yAxis._scaleModel._value(low),
					yAxis._scaleModel._value(open),
					yAxis._scaleModel._value(close)
				};
				double center = (left + right) / EmbeddedArrays.GetDouble(24);
				double? scaledHigh = scaled[0];
				double? scaledLow = scaled[1];
				double? scaledOpen = scaled[2];
				double? scaledClose = scaled[3];
				// A y value the scale cannot produce is replaced by a table value; the NaN checks
				// below then decide which parts get built.
				double highY = ((scaledHigh != null) ? ((double)scaledHigh) : EmbeddedArrays.GetDouble(2));
				double lowY = ((scaledLow != null) ? ((double)scaledLow) : EmbeddedArrays.GetDouble(2));
				double openY = ((scaledOpen != null) ? ((double)scaledOpen) : EmbeddedArrays.GetDouble(2));
				double closeY = ((scaledClose != null) ? ((double)scaledClose) : EmbeddedArrays.GetDouble(2));
				// The smaller pixel edge is used as the body's left and the width is taken with
				// abs, so a reversed x scale still gives a positive-width body.
				double bodyLeft = (left < right) ? left : right;
				System.Collections.Generic.List<double> bodyValues = new System.Collections.Generic.List<double>
				{
					openY,
					closeY
				};
				// NaN values are dropped before taking min and max. For example, openY 40 and
				// closeY 70 give bodyTop 40 and bodyBottom 70, whichever of open or close is
				// larger.
				bodyValues = ArrayExtensions.filter<double>(bodyValues, (double value) => !NumberUtil.isNaN(value));
				double bodyTop = (bodyValues.Count > EmbeddedArrays.GetInt(0)) ? MathHelper.min(ArrayExtensions.toArray<double>(bodyValues)) : EmbeddedArrays.GetDouble(2);
				double bodyBottom = (bodyValues.Count > EmbeddedArrays.GetInt(0)) ? MathHelper.max(ArrayExtensions.toArray<double>(bodyValues)) : EmbeddedArrays.GetDouble(2);
				// With neither open nor close usable, the body collapses to a single y derived
				// from high and low together, or to whichever of the two exists. The wicks then
				// meet at that y.
				if (NumberUtil.isNaN(bodyTop) && NumberUtil.isNaN(bodyBottom))
				{
					if (!NumberUtil.isNaN(highY) && !NumberUtil.isNaN(lowY))
					{
						bodyTop = (bodyBottom = (highY + lowY) / EmbeddedArrays.GetDouble(24));
					}
					else if (!NumberUtil.isNaN(highY))
					{
						bodyTop = (bodyBottom = highY);
					}
					else if (!NumberUtil.isNaN(lowY))
					{
						bodyTop = (bodyBottom = lowY);
					}
				}
				// The upper wick runs from the high down to the body top; with no high it becomes
				// a zero-length wick at the body top, which _drawShape handles.
				if (!NumberUtil.isNaN(center) && !NumberUtil.isNaN(bodyTop))
				{
					if (!NumberUtil.isNaN(highY))
					{
						topStart = GeometryFactory.buildPoint(center, highY);
					}
					else
					{
						topStart = GeometryFactory.buildPoint(center, bodyTop);
					}
					topEnd = GeometryFactory.buildPoint(center, bodyTop);
				}
				if (!NumberUtil.isNaN(center) && !NumberUtil.isNaN(bodyBottom))
				{
					if (!NumberUtil.isNaN(lowY))
					{
						bottomStart = GeometryFactory.buildPoint(center, lowY);
					}
					else
					{
						bottomStart = GeometryFactory.buildPoint(center, bodyBottom);
					}
					bottomEnd = GeometryFactory.buildPoint(center, bodyBottom);
				}
				// Both open and close give a full body, for example openY 40 and closeY 70 give
				// top 40 and height 30. Only one of them gives a flat body at that y. With
				// neither, middleRect keeps its previous value.
				if (!NumberUtil.isNaN(center) && !NumberUtil.isNaN(openY) && !NumberUtil.isNaN(closeY) && !NumberUtil.isNaN(right) && !NumberUtil.isNaN(left))
				{
					middleRect = GeometryFactory.buildRectangle(bodyLeft, bodyTop, MathHelper.abs(new double?(right - left)), MathHelper.abs(new double?(closeY - openY)));
				}
				else if (!NumberUtil.isNaN(center) && !NumberUtil.isNaN(openY) && !NumberUtil.isNaN(right) && !NumberUtil.isNaN(left))
				{
					middleRect = GeometryFactory.buildRectangle(bodyLeft, openY, MathHelper.abs(new double?(right - left)), EmbeddedArrays.GetDouble(0));
				}
				else if (!NumberUtil.isNaN(center) && !NumberUtil.isNaN(closeY) && !NumberUtil.isNaN(right) && !NumberUtil.isNaN(left))
				{
					middleRect = GeometryFactory.buildRectangle(bodyLeft, closeY, MathHelper.abs(new double?(right - left)), EmbeddedArrays.GetDouble(0));
				}
				// Order matters: adorners read the new geometry, and _refresh must rebuild the hit
				// regions before the shape is registered for rendering and hit-testing.
				ResetAdornerLocations();
				_refresh();
				ArrayExtensions.Append<IRenderable>(plotView._visualViews, new IRenderable[]
				{
					this
				});
			}
		}

		public override void Draw(IChartRenderer renderer, IRenderContext context)
		{
			_getGraphicsShape()._drawShape(renderer, context);
		}

		/// <summary>
		/// Returns null for other z levels. Otherwise the first band in list order that contains
		/// the point decides the result. If the filter rejects that result, the method returns null
		/// without trying later bands or the base test. With no band hit, it falls back to the base
		/// hit test.
		/// </summary>
		public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
		{
			if (_zLevel != zLevel)
			{
				return null;
			}
			for (int i = EmbeddedArrays.GetInt(0); i < hitRegions.Count; i += EmbeddedArrays.GetInt(1))
			{
				IRectangle region = ArrayExtensions.Get<IRectangle>(hitRegions, i);
				if (region != null && region.contains(point))
				{
					System.Nullable<double> nullable = model._getOpen();
					double openValue;
					if (nullable != null)
					{
						openValue = (double)nullable;
					}
					else
					{
						openValue = EmbeddedArrays.GetDouble(0);
					}
					double openNumber = openValue;
					nullable = model._getClose();
					double closeValue;
					if (nullable != null)
					{
						closeValue = (double)nullable;
					}
					else
					{
						closeValue = EmbeddedArrays.GetDouble(0);
					}
					// A missing open or close counts as a table default. For example, open 12 and
					// close 10 make the candle falling, and then the texts for band indices 1 and
					// 2 are swapped compared with a rising candle. Bands 0 and 3 have fixed texts.
					bool falling = openNumber > closeValue;
					string text = default(string);
					switch (i)
					{
						case 0:
							text = ResourceStrings.LookupString("", 61375);
							break;
						case 1:
							if (falling)
							{
								text = ResourceStrings.LookupString("", 59006);
							}
							else
							{
								text = ResourceStrings.LookupString("", 61748);
							}
							break;
						case 2:
							if (falling)
							{
								text = ResourceStrings.LookupString("", 61748);
							}
							else
							{
								text = ResourceStrings.LookupString("", 59006);
							}
							break;
						case 3:
							text = ResourceStrings.LookupString("", 58777);
							break;
					}
					IHitTestResult result = CreatePointView(point, text);
					if (filter != null && !filter.predicate(result))
					{
						return null;
					}
					return result;
				}
			}
			return base._hitTest(point, zLevel, filter);
		}

		/// <summary>
		/// Refreshes hit regions first, because the edge trackers are positioned from them. It then
		/// concatenates the lines built for each non-null configured tracker.
		/// </summary>
		public override System.Collections.Generic.List<ITrackerRenderable> _tracker()
		{
			System.Collections.Generic.List<ITrackerRenderable> list = new System.Collections.Generic.List<ITrackerRenderable>();
			_refresh();
			System.Collections.Generic.List<ITracker> trackers = _getPlotDefinition()._plotConfigOption.trackers;
			if (trackers != null && trackers.Count > EmbeddedArrays.GetInt(0))
			{
				using (System.Collections.Generic.List<ITracker>.Enumerator enumerator = trackers.GetEnumerator())
				{
					while (enumerator.MoveNext())
					{
						ITracker current = enumerator.Current;
						if (current != null)
						{
							System.Collections.Generic.List<ITrackerRenderable> lines = CreateTrackers(current);
							if (lines != null && lines.Count > EmbeddedArrays.GetInt(0))
							{
								ArrayExtensions.forEach<ITrackerRenderable>(lines, new System.Action<ITrackerRenderable>((ITrackerRenderable item) => ArrayExtensions.Append<ITrackerRenderable>(list, new ITrackerRenderable[] { item })));
							}
						}
					}
					return list;
				}
			}
			return list;
		}

		/// <summary>
		/// Trackers are produced only when the x axis is a label axis. Type 0 gives edge lines and
		/// the type equal to a table value gives a centre line; any other type yields null, which
		/// _tracker skips.
		/// </summary>
		private System.Collections.Generic.List<ITrackerRenderable> CreateTrackers(ITracker tracker)
		{
			if ((_getPlotView() as CartesianPlotView3)._xAxisView() is ILabelAxisView)
			{
				if ((int)tracker.type == 0)
				{
					return CreateEdgeTrackers(tracker);
				}
				if ((int)tracker.type == EmbeddedArrays.GetInt(1))
				{
					return CreateCenterTracker(tracker);
				}
			}
			return null;
		}

		/// <summary>
		/// Builds four full-span lines at band edges. The two outer lines sit a table offset beyond
		/// their band edges, and the two inner lines sit exactly on edges of the two middle bands.
		/// With swapped axes the positions are x coordinates, taken from band right and left edges,
		/// and the lines run vertically. Null lines are filtered out.
		/// </summary>
		private System.Collections.Generic.List<ITrackerRenderable> CreateEdgeTrackers(ITracker tracker)
		{
			LineShape2 first;
			LineShape2 second;
			LineShape2 third;
			LineShape2 fourth;
			if (_getSwapAxes())
			{
				first = CreateTrackerLine(ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(0)), tracker, ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(0)).right + EmbeddedArrays.GetDouble(29));
				second = CreateTrackerLine(ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(14)), tracker, ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(14)).left - EmbeddedArrays.GetDouble(29));
				third = CreateTrackerLine(ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(1)), tracker, ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(1)).right);
				fourth = CreateTrackerLine(ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(2)), tracker, ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(2)).left);
			}
			else
			{
				first = CreateTrackerLine(ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(0)), tracker, ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(0)).top + EmbeddedArrays.GetDouble(29));
				second = CreateTrackerLine(ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(14)), tracker, ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(14)).bottom - EmbeddedArrays.GetDouble(29));
				third = CreateTrackerLine(ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(1)), tracker, ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(1)).top);
				fourth = CreateTrackerLine(ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(2)), tracker, ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(2)).bottom);
			}
			System.Collections.Generic.List<ITrackerRenderable> list = new System.Collections.Generic.List<ITrackerRenderable>();
			list.Add(first);
			list.Add(second);
			list.Add(third);
			list.Add(fourth);
			return ArrayExtensions.filter<ITrackerRenderable>(list, (ITrackerRenderable item) => item != null);
		}

		/// <summary>
		/// A single line through the centre of outlineBounds, running across the whole plot area
		/// perpendicular to the category direction.
		/// </summary>
		private System.Collections.Generic.List<ITrackerRenderable> CreateCenterTracker(ITracker tracker)
		{
			IRectangle bounds = outlineBounds;
			ILabelAxisView labelAxis = (_getPlotView() as CartesianPlotView3)._xAxisView() as ILabelAxisView;
			IPoint2 start;
			IPoint2 end;
			if (_getSwapAxes())
			{
				double y = bounds.top + bounds.height / EmbeddedArrays.GetDouble(24);
				start = GeometryFactory.buildPoint(labelAxis._plotRect().left, y);
				end = GeometryFactory.buildPoint(labelAxis._plotRect().right, y);
			}
			else
			{
				double x = bounds.left + bounds.width / EmbeddedArrays.GetDouble(24);
				start = GeometryFactory.buildPoint(x, labelAxis._plotRect().top);
				end = GeometryFactory.buildPoint(x, labelAxis._plotRect().bottom);
			}
			return new System.Collections.Generic.List<ITrackerRenderable>
			{
				new LineShape2(tracker, start, end, bounds)
			};
		}

		/// <summary>
		/// The line spans the full plot rectangle at the given position; the band passed in becomes
		/// the line's associated region.
		/// </summary>
		private LineShape2 CreateTrackerLine(IRectangle region, ITracker tracker, double position)
		{
			ILabelAxisView labelAxis = (_getPlotView() as CartesianPlotView3)._xAxisView() as ILabelAxisView;
			IPoint2 start;
			IPoint2 end;
			if (_getSwapAxes())
			{
				start = GeometryFactory.buildPoint(position, labelAxis._plotRect().top);
				end = GeometryFactory.buildPoint(position, labelAxis._plotRect().bottom);
			}
			else
			{
				start = GeometryFactory.buildPoint(labelAxis._plotRect().left, position);
				end = GeometryFactory.buildPoint(labelAxis._plotRect().right, position);
			}
			return new LineShape2(tracker, start, end, region);
		}

		/// <summary>
		/// Collects anchor points for adorners, filtered by additionalKind; a null kind returns
		/// every group. Two kinds take opposite edges of the body, and which edge each gets depends
		/// on direction. For a falling candle (open &gt; close) the first kind takes the top
		/// corners, left then right, and the second takes the bottom corners, right then left; a
		/// rising candle swaps them. The wick starts are added under their own kinds.
		/// </summary>
		protected override System.Collections.Generic.List<IPoint2> CreateAdornerLocations()
		{
			string kind = additionalKind;
			IReadOnlyRectangle body = _getMiddleRect();
			System.Collections.Generic.List<IPoint2> list = new System.Collections.Generic.List<IPoint2>();
			if (body != null)
			{
				System.Nullable<double> nullable = Open;
				double openValue;
				if (nullable != null)
				{
					openValue = (double)nullable;
				}
				else
				{
					openValue = EmbeddedArrays.GetDouble(0);
				}
				double openNumber = openValue;
				nullable = close;
				double closeValue;
				if (nullable != null)
				{
					closeValue = (double)nullable;
				}
				else
				{
					closeValue = EmbeddedArrays.GetDouble(0);
				}
				double closeNumber = closeValue;
				// A missing open or close counts as a table default, as in _hitTest.
				if (kind == null || kind == ResourceStrings.LookupString("", 57513))
				{
					if (openNumber > closeNumber)
					{
						ArrayExtensions.Append<IPoint2>(list, new IPoint2[]
						{
							GeometryFactory.buildPoint(body.left, body.top)
						});
						ArrayExtensions.Append<IPoint2>(list, new IPoint2[]
						{
							GeometryFactory.buildPoint(body.right, body.top)
						});
					}
					else
					{
						ArrayExtensions.Append<IPoint2>(list, new IPoint2[]
						{
							GeometryFactory.buildPoint(body.right, body.bottom)
						});
						ArrayExtensions.Append<IPoint2>(list, new IPoint2[]
						{
							GeometryFactory.buildPoint(body.left, body.bottom)
						});
					}
				}
				if (kind == null || kind == ResourceStrings.LookupString("", 62018))
				{
					if (openNumber > closeNumber)
					{
						ArrayExtensions.Append<IPoint2>(list, new IPoint2[]
						{
							GeometryFactory.buildPoint(body.right, body.bottom)
						});
						ArrayExtensions.Append<IPoint2>(list, new IPoint2[]
						{
							GeometryFactory.buildPoint(body.left, body.bottom)
						});
					}
					else
					{
						ArrayExtensions.Append<IPoint2>(list, new IPoint2[]
						{
							GeometryFactory.buildPoint(body.left, body.top)
						});
						ArrayExtensions.Append<IPoint2>(list, new IPoint2[]
						{
							GeometryFactory.buildPoint(body.right, body.top)
						});
					}
				}
			}
			IReadOnlyPoint upperStart = _getTopStart();
			IReadOnlyPoint upperEnd = _getTopEnd();
			if (upperStart != null && upperEnd != null && (kind == null || kind == ResourceStrings.LookupString("", 61893)))
			{
				ArrayExtensions.Append<IPoint2>(list, new IPoint2[]
				{
					EmptyRectangleFactory._buildPointFromReadOnlyPoint(upperStart)
				});
			}
			IReadOnlyPoint lowerStart = _getBottomStart();
			IReadOnlyPoint lowerEnd = _getBottomEnd();
			if (lowerStart != null && lowerEnd != null && (kind == null || kind == ResourceStrings.LookupString("", 58322)))
			{
				ArrayExtensions.Append<IPoint2>(list, new IPoint2[]
				{
					EmptyRectangleFactory._buildPointFromReadOnlyPoint(lowerStart)
				});
			}
			return list;
		}

		public override ILabelView _createDataLabelView(DataLabelModel labelModel)
		{
			ITextContent content;
			if ((content = _dataLabel()) != null)
			{
				return new CalloutLabel<StockShape, DataLabelModel>(this, content, labelModel);
			}
			return null;
		}

		/// <summary>
		/// Splits the glyph's vertical extent into stacked bands. The top band runs from the padded
		/// glyph top to the body top, the two middle bands split the body at its midpoint, and the
		/// bottom band runs from the body bottom to the padded glyph bottom. It also stores the
		/// body-wide outline box. With no body, an empty rectangle stands in for it.
		/// </summary>
		public void _refresh()
		{
			bool isEmpty = false;
			IReadOnlyRectangle rect = ((_getMiddleRect() != null) ? _getMiddleRect() : EmptyRectangleFactory._buildEmptyRectangle());
			double upperEdge = rect.top;
			double middle = rect.top + rect.height / EmbeddedArrays.GetDouble(24);
			double lowerEdge = rect.bottom;
			System.Collections.Generic.List<double> topValues = new System.Collections.Generic.List<double>();
			System.Collections.Generic.List<double> bottomValues = new System.Collections.Generic.List<double>();
			// Both wick y values go into both lists so the padded top and bottom cover the wicks
			// whichever way the y axis runs.
			if (_getTopStart() != null && _getTopEnd() != null)
			{
				ArrayExtensions.Append<double>(topValues, new double[]
				{
					_getTopStart().y,
					_getTopEnd().y
				});
				ArrayExtensions.Append<double>(bottomValues, new double[]
				{
					_getTopStart().y,
					_getTopEnd().y
				});
			}
			if (_getBottomStart() != null && _getBottomEnd() != null)
			{
				ArrayExtensions.Append<double>(topValues, new double[]
				{
					_getBottomStart().y,
					_getBottomEnd().y
				});
				ArrayExtensions.Append<double>(bottomValues, new double[]
				{
					_getBottomStart().y,
					_getBottomEnd().y
				});
			}
			// The body counts as empty only when its height, width, top and left all equal the
			// compared table value.
			if (rect.height == EmbeddedArrays.GetDouble(0) && rect.width == EmbeddedArrays.GetDouble(0) && rect.top == EmbeddedArrays.GetDouble(0) && rect.left == EmbeddedArrays.GetDouble(0))
			{
				isEmpty = true;
				// Without both wicks there is nothing to hit. The bands are cleared and the method
				// returns, leaving outlineBounds as it was.
				if (_getTopStart() == null || _getTopEnd() == null || _getBottomStart() == null || _getBottomEnd() == null)
				{
					hitRegions = new System.Collections.Generic.List<IRectangle>();
					return;
				}
				// Bands around a missing body use a fixed-width strip centred by a table offset on
				// the upper wick's x, since the body gives no horizontal extent.
				IRectangle region = GeometryFactory.buildRectangle(_getTopStart().x - EmbeddedArrays.GetDouble(29), EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(46), EmbeddedArrays.GetDouble(0));
				hitRegions = new System.Collections.Generic.List<IRectangle>
				{
					region.clone(),
					region.clone(),
					region.clone(),
					region.clone()
				};
				// All inner band edges collapse to the point between the smallest top y and the
				// largest bottom y, so only the outer bands have height.
				double center = MathHelper.min(ArrayExtensions.toArray<double>(topValues)) + MathHelper.abs(new double?(MathHelper.max(ArrayExtensions.toArray<double>(bottomValues)) - MathHelper.min(ArrayExtensions.toArray<double>(topValues)))) / EmbeddedArrays.GetDouble(24);
				lowerEdge = center;
				middle = center;
				upperEdge = center;
			}
			else
			{
				hitRegions = new System.Collections.Generic.List<IRectangle>();
				// Every band starts as a rectangle built from the body; the assignments below then
				// overwrite each band's top and height.
				for (int i = EmbeddedArrays.GetInt(0); i < EmbeddedArrays.GetInt(19); i += EmbeddedArrays.GetInt(1))
				{
					ArrayExtensions.Append<IRectangle>(hitRegions, new IRectangle[]
					{
						EmptyRectangleFactory._buildRectangleFromReadOnlyRectangle(rect)
					});
				}
				if (!isEmpty)
				{
					ArrayExtensions.Append<double>(topValues, new double[]
					{
						rect.top
					});
					ArrayExtensions.Append<double>(bottomValues, new double[]
					{
						rect.bottom
					});
				}
			}
			// The outer edges are padded by a table offset beyond the highest and lowest y so thin
			// wicks remain easy to hit.
			double top = MathHelper.min(ArrayExtensions.toArray<double>(topValues)) - EmbeddedArrays.GetDouble(29);
			double bottom = MathHelper.max(ArrayExtensions.toArray<double>(bottomValues)) + EmbeddedArrays.GetDouble(29);
			ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(0)).top = top;
			ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(0)).height = upperEdge - top;
			ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(1)).top = upperEdge;
			ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(1)).height = middle - upperEdge;
			ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(2)).top = middle;
			ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(2)).height = lowerEdge - middle;
			ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(14)).top = lowerEdge;
			ArrayExtensions.Get<IRectangle>(hitRegions, EmbeddedArrays.GetInt(14)).height = bottom - lowerEdge;
			double height = bottom - top;
			outlineBounds = GeometryFactory.buildRectangle(rect.left, top, rect.width, height);
		}

		/// <summary>
		/// With no body, the shape is a narrow rectangle centred between the two wick starts and as
		/// tall as their y difference. This path reads topStart and bottomStart directly. Otherwise
		/// it is the body rectangle described by its centre.
		/// </summary>
		public override IShape _shape()
		{
			IReadOnlyRectangle body = _getMiddleRect();
			if (body == null)
			{
				return new RotatedRectangle((topStart.x + bottomStart.x) / EmbeddedArrays.GetDouble(24), (topStart.y + bottomStart.y) / EmbeddedArrays.GetDouble(24), EmbeddedArrays.GetDouble(1), topStart.y - bottomStart.y, EmbeddedArrays.GetDouble(0));
			}
			return new RotatedRectangle(body.left + body.width / EmbeddedArrays.GetDouble(24), body.top + body.height / EmbeddedArrays.GetDouble(24), body.width, body.height, EmbeddedArrays.GetDouble(0));
		}

		/// <summary>
		/// Bounding box of every part that exists. For example, body x 10–20 and y 40–70 with wicks
		/// at x 15 from y 20 to 40 and from 70 to 90 give the box (10, 20, 10, 70). With no parts,
		/// an empty rectangle is returned.
		/// </summary>
		public override IRectangle _getOutlineRectangle()
		{
			System.Collections.Generic.List<double> minMaxX = new System.Collections.Generic.List<double>();
			System.Collections.Generic.List<double> minMaxY = new System.Collections.Generic.List<double>();
			IReadOnlyRectangle body = _getMiddleRect();
			if (body != null)
			{
				ArrayExtensions.Append<double>(minMaxX, new double[]
				{
					body.left,
					body.right
				});
				ArrayExtensions.Append<double>(minMaxY, new double[]
				{
					body.top,
					body.bottom
				});
			}
			IReadOnlyPoint upperStart = _getTopStart();
			IReadOnlyPoint upperEnd = _getTopEnd();
			if (upperStart != null && upperEnd != null)
			{
				ArrayExtensions.Append<double>(minMaxX, new double[]
				{
					upperStart.x,
					upperEnd.x
				});
				ArrayExtensions.Append<double>(minMaxY, new double[]
				{
					upperStart.y,
					upperEnd.y
				});
			}
			IReadOnlyPoint lowerStart = _getBottomStart();
			IReadOnlyPoint lowerEnd = _getBottomEnd();
			if (lowerStart != null && lowerEnd != null)
			{
				ArrayExtensions.Append<double>(minMaxX, new double[]
				{
					lowerStart.x,
					lowerEnd.x
				});
				ArrayExtensions.Append<double>(minMaxY, new double[]
				{
					lowerStart.y,
					lowerEnd.y
				});
			}
			if (minMaxX.Count <= EmbeddedArrays.GetInt(0) || minMaxY.Count <= EmbeddedArrays.GetInt(0))
			{
				return EmptyRectangleFactory._buildEmptyRectangle();
			}
			double minX = MathHelper.min(ArrayExtensions.toArray<double>(minMaxX));
			double maxX = MathHelper.max(ArrayExtensions.toArray<double>(minMaxX));
			double minY = MathHelper.min(ArrayExtensions.toArray<double>(minMaxY));
			double maxY = MathHelper.max(ArrayExtensions.toArray<double>(minMaxY));
			return GeometryFactory.buildRectangle(minX, minY, maxX - minX, maxY - minY);
		}

		/// <summary>
		/// One looked-up interface name resolves to the point renderer; all others go to the base
		/// class.
		/// </summary>
		public override IInterfaceQueryable queryInterface(string name)
		{
			if (name == ResourceStrings.LookupString("", 58859))
			{
				return PointRenderer;
			}
			return base.queryInterface(name);
		}

		/// <summary>
		/// True when any hit band contains the point, so an empty band list, before layout or with
		/// missing wicks, always gives false.
		/// </summary>
		public override bool _contains(double x, double y)
		{
			IPoint2 point = GeometryFactory.buildPoint(x, y);
			using (System.Collections.Generic.List<IRectangle>.Enumerator enumerator = hitRegions.GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					if (enumerator.Current.contains(point))
					{
						return true;
					}
				}
			}
			return false;
		}
	}
}
