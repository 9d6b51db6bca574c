/*
 * Builds and draws a line series for a category plot. Layout keeps only the unfiltered point views
 * and splits them into runs of points that may be joined, then wraps each run in a run builder.
 * Rendering walks those runs, collects their curve segments and strokes each one with layered
 * styles. ShouldConnectPoints decides where runs break, based on the show-nulls and show-NaNs
 * options and on gaps between categories. The seriesSegments list is rebuilt on every LayoutCore,
 * so rendering, hit testing and traversal see only what the last layout produced. The curve for a
 * run comes from CreateCurve, chosen by lineAspect, which uses the definition's option unless it
 * has been overridden.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Line series drawn through the points of a plot.
	/// </summary>
	/// <typeparam name="T0">Definition Type.</typeparam>
	/// <typeparam name="T1">Plot view.</typeparam>
	/// <typeparam name="T2">Point view.</typeparam>
	internal abstract class LineSeriesElement<T0, T1, T2> : ParallelSeriesBase<T0, T1, T2>, ParallelSeriesView, ISeriesView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IHoverable, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IAnnotatable, IAnnotationTarget, IAnnotationHost, ISelectableView, ILineSeriesView, ICurveSeriesShape, ISeriesShape, ILineSeriesOptions, IStyleColorHolder
		where T0 : PlotDefinition2 where T1 : ParallelPlotView, IDefinitionProvider<T0> where T2 : IParallelPointView, IStyledDataPoint
	{
		/// <summary>
		/// Set through ApplyPropertyValue or the lineAspect setter; while it is null, lineAspect
		/// reads the plot definition's option instead.
		/// </summary>
		private LineAspect? lineAspectOverride;
		/// <summary>
		/// Runs built by the most recent LayoutCore; empty until the first layout and replaced with
		/// a new list on each later layout.
		/// </summary>
		private List<IRunBuilder> seriesSegments;
		/// <summary>
		/// Created once in the constructor through the virtual CreateSegmentFactory and handed to
		/// every run built by each layout.
		/// </summary>
		private ItemFactory<T2, PointStyleOption> segmentFactory;

		/// <summary>
		/// Creates an instance of this class.
		/// </summary>
		/// <param name="owner">Owning plot view.</param>
		/// <param name="plot">Plot which holds the definition.</param>
		public LineSeriesElement(T1 owner, DataSeries2 plot) : base(owner, plot)
		{
			// Starts empty so that traversal, hit testing or rendering before the first layout
			// find no runs.
			seriesSegments = new List<IRunBuilder>();
			segmentFactory = CreateSegmentFactory();
		}

		/// <summary>
		/// Create a LineConnector for this LineSeries.
		/// </summary>
		protected virtual ItemFactory<T2, PointStyleOption> CreateSegmentFactory()
		{
			// The factory wraps CreateCurve, which reads lineAspect every time it runs, so the
			// curve kind follows the aspect current at that call.
			return new ItemFactory<T2, PointStyleOption>(CreateCurve);
		}

		/// <summary>
		/// Create Shape for this LineSeries
		/// </summary>
		protected virtual IRunBuilder CreateSegment(List<T2> currentLine, ItemFactory<T2, PointStyleOption> connector)
		{
			// Each run gets its own stroke builder, and all of them share the single connector
			// factory passed in.
			return new StrokeRunBuilder<ICurveSeriesShape, T2, PointStyleOption>(this, currentLine, connector);
		}

		/// <summary>
		/// Prepare line style for dv processing.
		/// </summary>
		/// <returns>Returns style object.</returns>
		protected IStyle2 GetDefaultLineStyle()
		{
			return ChartDefaults._defaultLineStyle();
		}

		protected override void ApplyPropertyValue(string name, object value)
		{
			// A matching property is consumed here and never reaches the base; a value that does
			// not convert to a LineAspect is ignored, so the current aspect stays as it was.
			if (name == ResourceStrings.LookupString("", 58558))
			{
				var aspect = EnumHelper._toEnumValueOrNull(value, typeof(LineAspect));
				if (aspect != null)
				{
					// Assigning through the property stores an override that takes precedence over
					// the definition's lineAspect from then on.
					lineAspect = EnumHelper._enumValueToEnum<LineAspect>(aspect.Value, typeof(LineAspect));
				}
				return;
			}

			base.ApplyPropertyValue(name, value);
		}

		protected override void LayoutCore(IChartRenderer g, IRectangle rect, IRenderContext polygonContext)
		{
			base.LayoutCore(g, rect, polygonContext);
			// Runs from the previous layout are discarded so that only runs built from the current
			// points remain.
			seriesSegments = new List<IRunBuilder>();

			// Filtered-out points are dropped before splitting, so their neighbours are judged
			// against each other for connection.
			var filteredCurrentPlotSeries = GetPointViews().filter(item => item._isFiltered() == false);
			var currentLineSegments = SplitIntoRuns(filteredCurrentPlotSeries);

			foreach (var currentSegment in currentLineSegments)
			{
				seriesSegments.Append(CreateSegment(currentSegment, segmentFactory));
			}
		}

		protected override void RenderCore(IChartRenderer g, IRenderContext context)
		{
			_drawSeriesShape(g, context);
		}

		/// <summary>
		/// Walks the ordered points and starts a new run whenever ShouldConnectPoints rejects a
		/// point and the one after it. Example, with nulls not shown and adjacent categories:
		/// values 1, null, 3, 4 give runs [1], [null], [3, 4]. An empty input gives no runs.
		/// </summary>
		protected List<List<T2>> SplitIntoRuns(List<T2> orderedItems)
		{
			if (orderedItems.Count == 0)
			{
				return new List<List<T2>>();
			}

			var lineSegments = new List<List<T2>>();
			int resultIndex = 0;
			int i, count = orderedItems.Count;

			for (i = 0; i < count; i++)
			{
				var v0 = orderedItems[i];
				// A run list is added only when a point lands in it, so no empty run is created;
				// the i < count - 1 test means the last point never opens a new run.
				if (lineSegments.Count == resultIndex)
				{
					lineSegments.Append(new List<T2>());
				}
				lineSegments[resultIndex].Append(v0);
				if (i < count - 1 && ShouldConnectPoints(v0, orderedItems[i + 1]) == false)
				{
					resultIndex += 1;
				}
			}

			return lineSegments;
		}

		/// <summary>
		/// The parameter named previous actually receives the point after first. When neither
		/// option has its default value, every pair connects and no value or category check
		/// happens.
		/// </summary>
		protected bool ShouldConnectPoints(T2 first, T2 previous)
		{
			// check show null option
			var nullValueOpt = GetShowNullsOption();
			var otherNullValueOpt = GetShowNaNsOption();
			if (nullValueOpt != default(ShowNulls) && otherNullValueOpt != default(ShowNulls))
			{
				return true;
			}

			if (nullValueOpt == default(ShowNulls))
			{
				if (first._getValue()._value() == null || previous._getValue()._value() == null)
				{
					return false;
				}

				// Indexes that are not consecutive, such as 2 then 5, still connect when the
				// model's category list holds the second category directly after the first,
				// compared by reference.
				if (first._getCategoryValue()._getIndex() + 1 != previous._getCategoryValue()._getIndex())
				{
					var owner = _owner;
					var categoryValues = owner._getParallelPlotDataModel()._getCategoryValues();
					var index = categoryValues.indexOf(first._getCategoryValue());
					if (!ReferenceEquals(categoryValues.Get(index + 1), previous._getCategoryValue()))
					{
						return false;
					}
				}
			}

			// This check is independent of the null check, so when both options are at their
			// default a pair must pass the null, category-gap and NaN tests.
			if (otherNullValueOpt == default(ShowNulls))
			{
				if (NumberUtil.isNaN(first._getValue()._value()) || NumberUtil.isNaN(previous._getValue()._value()))
				{
					return false;
				}
			}

			return true;
		}

		/// <summary>
		/// Prepare the Path Style.
		/// </summary>
		/// <param name="pathStyle">Set the Path Style.</param>
		/// <param name="style">Style.</param>
		protected void ApplyStrokeStyle(IStyle2 pathStyle, IStyle2 style)
		{
			StyleBuilder._applyStrokeStyle(pathStyle, style);
		}

		protected override void ApplyDefaultStyle(IStyle2 style)
		{
			StyleBuilder._applyStyle(style, GetDefaultLineStyle());
		}

		/// <summary>
		/// Stroke precedence: the palette's default colour first, then the series colour, then a
		/// gradient scale, which replaces both when one is present.
		/// </summary>
		protected override void ApplyPostStyle(IStyle2 style)
		{
			var definition = _getDefinition();
			var seriesBorderColor = definition._getPaletteColorProvider()._defaultColor();
			if (seriesBorderColor != null)
			{
				style.stroke = seriesBorderColor;
			}

			var itemBorderColor = _getSeriesColor();
			if (itemBorderColor != null)
			{
				style.stroke = itemBorderColor;
			}

			var pg = seriesModel._getGradientColorScale();
			if (pg == null)
			{
				return;
			}

			// Scans all point views, filtered ones included, skipping null and NaN values. If
			// every value is skipped, min stays +∞ and max −∞ and are passed on unchanged.
			double maxOfY = double.NegativeInfinity, minOfY = double.PositiveInfinity;
			foreach (var r in GetPointViews())
			{
				double? gt = r._getValue()._value();
				if (gt == null)
				{
					continue;
				}

				if (NumberUtil.isNaN(gt))
				{
					continue;
				}

				if (gt > maxOfY)
				{
					maxOfY = (double)gt;
				}

				if (gt < minOfY)
				{
					minOfY = (double)gt;
				}
			}

			// The stroke becomes a gradient at 0 degrees whose colour stops span the value range
			// found above.
			style.stroke = LinearGradient._fromDegree(0, pg._calculateColorStopsOfRange(minOfY, maxOfY));
		}

		///<inheritdoc />
		public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> matcher)
		{
			// Only the element's own z level is answered. A hit needs the point inside the
			// bounding rectangle and inside a curve segment; if the matcher then rejects it, null
			// is returned without trying the base.
			if (_zLevel != zLevel)
			{
				return null;
			}

			var rect = _rectangle();
			if (rect != null && rect.contains(point) && _seriesShapeContains(point))
			{
				var result = new ChartPointElement(point, this, this, ElementType.CategorySeriesItem, null);
				if (matcher != null && matcher.predicate(result) == false)
				{
					return null;
				}

				return result;
			}

			return base._hitTest(point, zLevel, matcher);
		}

		/// <summary>
		/// Render connecting lines through plot series.
		/// </summary>
		/// <param name="g">Graphics Context.</param>
		/// <param name="context">Parent Graphics Context.</param>
		/// <param name="curvedLineConnectors">Line Segments.</param>
		public void _renderConnectingLines(IChartRenderer g, IRenderContext context, List<IRunBuilder> curvedLineConnectors)
		{
			// Flattens the curve segments of all runs, in run order, into one list so each segment
			// can be styled and drawn on its own.
			var points = new List<IPointLayoutB>();

			for (int i = 0; i < curvedLineConnectors.Count; i++)
			{
				curvedLineConnectors[i]._traverseCurveSegment<IHitItem>((IPointLayoutB p, double l, IHitItem item) =>
				{
					points.Append(p);
				}, null);
			}

			_renderSeriesGraphicShape(g, context, points);
		}

		/// <inheritdoc />
		public double _getSeriesSegmentLength()
		{
			// Returns the number of runs, not a geometric length.
			return seriesSegments.Count;
		}

		/// <inheritdoc />
		public void _traverseSeriesSegment<TContext>(SegmentTraverseAction<IRunBuilder, TContext> iterationFunction, TContext context)
			where TContext : IHitItem
		{
			for (int i = 0; i < seriesSegments.Count; ++i)
			{
				iterationFunction(seriesSegments[i], i, context);

				// With a null context, every run is visited.
				if (context != null && context._cancel)
				{
					break;
				}
			}
		}

		/// <inheritdoc />
		public LineAspect lineAspect
		{
			get => lineAspectOverride == null ? _getDefinition()._plotConfigOption.lineAspect : lineAspectOverride.Value;
			set => lineAspectOverride = value;
		}

		/// <inheritdoc />
		public void _traverseCurveSegment<TContext>(CurveTraverseAction<IPointLayoutB, TContext> iterationFunction, TContext context) where TContext : IHitItem
		{
			// The context must not be null here. _index adds up run lengths so that the callback
			// receives a position across all runs: if the first run has length 3, l = 1 in the
			// second run arrives as 4.
			context._index = 0;

			foreach (var segment in seriesSegments)
			{
				segment._traverseCurveSegment<TContext>((p, l, item) => iterationFunction(p, context._index + l, item), context);
				context._index = context._index + segment._getSeriesCurveSegmentLength();

				if (context._cancel)
				{
					break;
				}
			}
		}

		/// <inheritdoc />
		public void _renderSeriesGraphicShape(IChartRenderer g, IRenderContext context, List<IPointLayoutB> curveSegementTravers)
		{
			// The outer transform holds the series-level styles: cleared, then default line style,
			// post style (stroke colour or gradient) and style options. Each segment then nests
			// its own transform so that its point-specific styling is undone before the next
			// segment.
			g.beginTransform();

			StyleBuilder._clearStyle(g);
			ApplyDefaultStyle(g);
			ApplyPostStyle(g);
			ApplyStyleOptions(g);

			foreach (var segment in curveSegementTravers)
			{
				var symbolShape = GetLastSymbolPoint(segment);

				// Segments that report no symbol point are skipped and not drawn.
				if (symbolShape != null)
				{
					g.beginTransform();

					var styleOption = symbolShape._getDataPointStyleOption();
					ChartStyleConverter._applyDataPointStyleOption(g, styleOption);
					ApplySelectionStyle(g, context);
					ApplyLineStyle(g, context, styleOption);

					segment._drawCurve(g, context);

					g.restoreTransform();
				}
			}

			g.restoreTransform();
		}

		/// <summary>
		/// The segment's last reported symbol point supplies the style option for that whole
		/// segment.
		/// </summary>
		private IStyledDataPoint GetLastSymbolPoint(IPointLayoutB arc)
		{
			var symbols = new List<IStyledDataPoint>();
			arc._traverseSymbolPoint<IHitItem>((p, r, item) => symbols.Append(p), null);

			if (symbols.Count <= 0)
			{
				return null;
			}

			return symbols[symbols.Count - 1];
		}

		/// <summary>
		/// Draw last Shape for LineSeries.
		/// </summary>
		public void _drawSeriesShape(IChartRenderer graphicsContext, IRenderContext context)
		{
			_renderConnectingLines(graphicsContext, context, seriesSegments);
		}

		/// <summary>
		/// Check contains of rendering-data.
		/// </summary>
		/// <param name="point">Point information.</param>
		public bool _seriesShapeContains(IPoint2 point)
		{
			// On the first containing segment the callback sets _contained and _cancel, so
			// _traverseCurveSegment stops after the run that holds that segment.
			var container = new ContainedState();

			_traverseCurveSegment<ITrackerHitItem>(
				(IPointLayoutB p, double l, ITrackerHitItem g) =>
					{
						g._cancel = false;
						if (p._contains(point.x, point.y))
						{
							g._contained = true;
							g._cancel = true;
						}
					},
					container);

			return container._contained;
		}

		/// <summary>
		/// Apply the selection and hover Data Point Style Options.
		/// </summary>
		/// <param name="pathStyle">Apply the Data Point Style.</param>
		/// <param name="dc">Style.</param>
		private void ApplySelectionStyle(IStyle2 pathStyle, IRenderContext dc)
		{
			// Later calls override earlier ones, so sources go from general to specific: DV
			// config, plot config, the series' own style, then the API style. Unselected styles
			// apply only while some other item is selected, and hover comes last so it wins over
			// selection.
			var definition = _getDefinition();
			if (HasSelection())
			{
				if (_isSelected())
				{
					ChartStyleConverter._applyDataPointStyleOption(pathStyle, definition._getDvConfigOption().selectedStyle);
					ChartStyleConverter._applyDataPointStyleOption(pathStyle, definition._plotConfigOption.selectedStyle);
					ChartStyleConverter._applyDataPointStyleOption(pathStyle, GetValidSelectedStyle());
					if (dc.apiSelectedStyle != null)
					{
						ChartStyleConverter._applyDataPointStyleOption(pathStyle, dc.apiSelectedStyle);
					}
				}
				else
				{
					ChartStyleConverter._applyDataPointStyleOption(pathStyle, definition._getDvConfigOption().unselectedStyle);
					ChartStyleConverter._applyDataPointStyleOption(pathStyle, definition._plotConfigOption.unselectedStyle);
					ChartStyleConverter._applyDataPointStyleOption(pathStyle, GetValidUnselectedStyle());
				}
			}

			if (_isHover())
			{
				ChartStyleConverter._applyDataPointStyleOption(pathStyle, definition._plotConfigOption.hoverStyle);
			}
		}

		/// <summary>
		/// Apply Data Point Line Style Option.
		/// </summary>
		/// <param name="pathStyle">Apply the Data Point Line Style.</param>
		/// <param name="dc">Style.</param>
		/// <param name="defaultStyle">Style of the data point.</param>
		protected virtual void ApplyLineStyle(IStyle2 pathStyle, IRenderContext dc, IMarkerStyle defaultStyle)
		{
			// The same layering is applied to line properties. It starts from the plot style, the
			// series style, the internal style and the point's own style, then adds selection and
			// hover.
			var definition = _getDefinition();

			ChartStyleConverter._applyDataPointLineStyleOption(pathStyle, definition._plotConfigOption.style);
			ChartStyleConverter._applyDataPointLineStyleOption(pathStyle, _getSeriesStyleOption());
			ChartStyleConverter._applyDataPointLineStyleOption(pathStyle, _getInternalSeriesStyleOption());
			ChartStyleConverter._applyDataPointLineStyleOption(pathStyle, defaultStyle);

			if (HasSelection())
			{
				if (_isSelected())
				{
					ChartStyleConverter._applyDataPointLineStyleOption(pathStyle, definition._getDvConfigOption().selectedStyle);
					ChartStyleConverter._applyDataPointLineStyleOption(pathStyle, definition._plotConfigOption.selectedStyle);
					ChartStyleConverter._applyDataPointLineStyleOption(pathStyle, GetValidSelectedStyle());
					ChartStyleConverter._applyDataPointLineStyleOption(pathStyle, dc.apiSelectedStyle);
				}
				else
				{
					ChartStyleConverter._applyDataPointLineStyleOption(pathStyle, definition._getDvConfigOption().unselectedStyle);
					ChartStyleConverter._applyDataPointLineStyleOption(pathStyle, definition._plotConfigOption.unselectedStyle);
					ChartStyleConverter._applyDataPointLineStyleOption(pathStyle, GetValidUnselectedStyle());
				}
			}

			if (_isHover())
			{
				ChartStyleConverter._applyDataPointLineStyleOption(pathStyle, definition._plotConfigOption.hoverStyle);
			}
		}

		private PointStyleOption CreateCurve(IRunBuilderLegacy g, List<T2> drawTargetSegment, IStyle2 style)
		{
			// Default, Spline and CardinalSpline map to dedicated curves; any other aspect goes to
			// AspectCurve, which also receives the axis-swap flag.
			switch (lineAspect)
			{
				case LineAspect.Default: return new PolylineCurve<T2>(g, drawTargetSegment, style);
				case LineAspect.Spline: return new NaturalSplineCurve<T2>(g, drawTargetSegment, style);
				case LineAspect.CardinalSpline: return new CardinalSplineCurve<T2>(g, drawTargetSegment, style);
			}

			return new AspectCurve<T2>(g, drawTargetSegment, style, lineAspect, _getSwapAxes());
		}
	}
}
