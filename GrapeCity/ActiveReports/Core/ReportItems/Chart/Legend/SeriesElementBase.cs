/*
 * Builds point colors and styles for chart series, and provides a base for series views that build
 * their point views from a slice model on demand. Both point style builders compute a color as a
 * chain: default color, then, for PointStyleApplier only, the series color, then the legend color
 * step, then legend lightness. PointStyleApplier also layers base and symbol style options from
 * the widest configuration down to the point's own internal style. The series base caches its
 * point views, merged style options, id and series color on first non-null request and reuses them
 * afterwards; only cloneId and the color setter replace a cached value. Rule actions reach a
 * series through a property path that is routed to color, selected, hover or style.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Computes a point color without the per-series color override that PointStyleApplier adds, so
	/// only the default, legend and lightness steps apply.
	/// </summary>
	internal class SeriesColorResolver<TPointView> : PointStyleBuilderBase<TPointView> where TPointView : IPointView2
	{
		public SeriesColorResolver(bool flag)
		  : base(flag)
		{
		}

		protected override IColor CreateColor(TPointView point)
		{
			// Each step receives the previous step's result, so lightness is applied to whatever
			// the legend step returned, not to the raw default.
			IColor color = GetDefaultColor(point);
			color = GetLegendColorOrDefault(color, point);
			return ApplyLegendLightness(color, point);
		}
	}
	/// <summary>
	/// Point style builder for points that also implement ISeriesStyleProvider, which supplies the
	/// series color and series-level style options used below.
	/// </summary>
	internal class PointStyleApplier<TPointView> : PointStyleBuilderBase<TPointView> where TPointView : IPointView2, ISeriesStyleProvider
	{
		public PointStyleApplier(bool flag = false)
		  : base(flag)
		{
		}

		/// <summary>
		/// Accepts only points that provide series styles; any other point raises ChartException2
		/// with the InvalidOperationException code instead of being styled.
		/// </summary>
		protected override TPointView ToPoint(IPointView2 point)
		{
			if (point is ISeriesStyleProvider)
			{
				return (TPointView)point;
			}

			throw new ChartException2(ErrorCode.InvalidOperationException, System.Array.Empty<object>());
		}

		protected override IColor CreateColor(TPointView point)
		{
			IColor color = GetDefaultColor(point);
            // The series color is resolved before the legend step, so it replaces the default but
            // can itself be replaced by the legend color.
            color = ResolveColor(color, point);
			color = GetLegendColorOrDefault(color, point);
			return ApplyLegendLightness(color, point);
		}

        /// <summary>
        /// Returns the point's series color when it has one, otherwise the color passed in; for
        /// example, a red default with no series color stays red, while a blue series color yields
        /// blue.
        /// </summary>
        protected IColor ResolveColor(IColor color, TPointView point)
        {
            IColor seriesColor = point._getSeriesColor();
            if (seriesColor == null)
            {
                return color;
            }
            return seriesColor;
        }

        /// <summary>
        /// Applies five layers in order from broadest to narrowest: chart configuration style, plot
        /// configuration style, series style option, internal series style, then the point's
        /// internal style, so narrower layers are applied last.
        /// </summary>
        protected override void ApplyBaseStyle(IStyle2 style, TPointView point)
        {
            ChartStyleConverter._applyStyleOption(style, point._getPlotDefinition()._getDvConfigOption().style);
            ChartStyleConverter._applyDataPointStyleOption(style, point._getPlotDefinition()._plotConfigOption.style);
            ChartStyleConverter._applyDataPointStyleOption(style, point._getSeriesStyleOption());
            ChartStyleConverter._applyDataPointStyleOption(style, point._getInternalSeriesStyleOption());
            ChartStyleConverter._applyDataPointStyleOption(style, point._internalStyle());
        }

        /// <summary>
        /// Same layering as the base style but for symbol settings, and without the chart-wide
        /// configuration layer.
        /// </summary>
        protected override void ApplySymbolStyle(IStyle2 style, TPointView point)
        {
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, point._getPlotDefinition()._plotConfigOption.style);
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, point._getSeriesStyleOption());
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, point._getInternalSeriesStyleOption());
            ChartStyleConverter._applyDataPointSymbolStyleOption(style, point._internalStyle());
        }
    }
	/// <summary>
	/// Base series view: owns the slice model, builds typed point views once through
	/// FillPointViews, and exposes series-level selected, hover, color and style that conditional
	/// formatting rules write through _setRuleActionPropertyValue.
	/// </summary>
	internal abstract class SeriesElementBase<TDefinition, TOwner, TPointView, TSlices> : ChartElementBase2<TOwner>, IView, IInterfaceQueryable, ISeriesView, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IHoverable, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IAnnotatable, IAnnotationTarget, IAnnotationHost, IStyleColorHolder, ISeriesModel, IShapesContainer, IDefinitionProvider<TDefinition> where TDefinition : IPlotDefinition where TOwner : IView, IDefinitionProvider<TDefinition> where TPointView : IPointView2 where TSlices : IFilterableSlices
	{
		/// <summary>
		/// Built from the plot view id plus GetIdSuffix on first request unless cloneId copied
		/// another series' id first.
		/// </summary>
		private string id;
		private IMarkerStyle dataPointStyleOption;
		private SelectionStyleOption selectedStyleOption;
		private SelectionStyleOption unselectedStyleOption;
		private bool isHover;
		private IRectangle rectangle;
		/// <summary>
		/// Created only when the style property is first read; it counts as an active style layer
		/// only once it reports changes.
		/// </summary>
		private DataPointStyleBuilder internalSeriesStyle;
		private SelectionStyleOption2 internalSelectedStyle;
		private SelectionStyleOption2 internalUnselectedStyle;
		/// <summary>
		/// Null means either not yet computed or the non-empty points disagree on their legend
		/// color.
		/// </summary>
		private IColor seriesColor;
		private System.Collections.Generic.List<TPointView> pointViews;
		private bool legendFiltered;
		protected readonly TSlices seriesModel;
		protected abstract string GetIdSuffix();
		/// <summary>
		/// Called at most once, with an empty list to fill from the given model.
		/// </summary>
		protected abstract void FillPointViews(System.Collections.Generic.List<TPointView> pointViews, TSlices model);
		public abstract IPlotView _getPlotView();
		public abstract SeriesStyleOption _getSeriesStyleOption();
		public abstract IGroupingKeyDefinition _getDetailValue();
		public bool _legendFiltered
		{
			get
			{
				return legendFiltered;
			}
			set
			{
				legendFiltered = value;
			}
		}
		public SeriesElementBase(TOwner owner, TSlices model)
		  : base(owner)
		{
			// The rectangle stays at the read-only placeholder until a subclass calls
			// SetRectangle.
			rectangle = RectangleValue.ReadOnlyRect;
			seriesColor = null;
			seriesModel = model;
			_legendFiltered = false;
		}

		public TDefinition _getDefinition()
		{
			return _owner._getDefinition();
		}

		protected bool HasSelection()
		{
			return _getPlotView()._getLayoutView()._getPlotAreaView()._hasSelection();
		}

		/// <summary>
		/// If FillPointViews throws, the list already assigned stays partially filled and is not
		/// filled again on later calls.
		/// </summary>
		protected System.Collections.Generic.List<TPointView> GetPointViews()
		{
			if (pointViews == null)
			{
				pointViews = new System.Collections.Generic.List<TPointView>();
				FillPointViews(pointViews, seriesModel);
			}
			return pointViews;
		}

		public IRectangle _rectangle()
		{
			return rectangle;
		}

		protected void SetRectangle(IRectangle value)
		{
			rectangle = value;
		}

		public void cloneId(ISeriesView source)
		{
			id = source.Id();
		}

		/// <summary>
		/// Delegates to LayoutCore, which does nothing here; subclasses override it to position
		/// their content.
		/// </summary>
		public void _layout(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
		{
            LayoutCore(renderer, bounds, context);
		}

        protected virtual void LayoutCore(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
		{
		}

		/// <summary>
		/// Returns a new empty list on every call unless overridden.
		/// </summary>
		public virtual System.Collections.Generic.List<IShape> _shapes()
		{
			return new System.Collections.Generic.List<IShape>();
		}

		protected virtual DataPointStyleBuilder CreateStyle()
		{
			return new DataPointStyleBuilder(null);
		}

		/// <summary>
		/// Returns null until the style builder exists and has changed, so merely reading the style
		/// property adds no layer to the merged options.
		/// </summary>
		public IMarkerStyle _getInternalSeriesStyleOption()
		{
			if (internalSeriesStyle != null && internalSeriesStyle._isChanged())
			{
				return internalSeriesStyle;
			}
			return null;
		}

		/// <summary>
		/// Seeded from the chart configuration's selected style, with the plot configuration's
		/// selected style merged on top.
		/// </summary>
		protected SelectionStyleOption2 CreateSelectedStyle()
		{
			SelectionStyleOption2 b = new SelectionStyleOption2(_getDefinition()._getDvConfigOption().selectedStyle);
			StyleOptionMerger._mergeToInternalSelectionStyleOption(b, _getDefinition()._plotConfigOption.selectedStyle);
			return b;
		}

		/// <summary>
		/// Null until the selectedStyle property has created the option and it has been changed.
		/// </summary>
		protected SelectionStyleOption GetValidSelectedStyle()
		{
			if (internalSelectedStyle != null && internalSelectedStyle._isChanged())
			{
				return internalSelectedStyle;
			}
			return null;
		}

		protected SelectionStyleOption2 CreateUnselectedStyle()
		{
			SelectionStyleOption2 b = new SelectionStyleOption2(_getDefinition()._getDvConfigOption().unselectedStyle);
			StyleOptionMerger._mergeToInternalSelectionStyleOption(b, _getDefinition()._plotConfigOption.unselectedStyle);
			return b;
		}

		protected SelectionStyleOption GetValidUnselectedStyle()
		{
			if (internalUnselectedStyle != null && internalUnselectedStyle._isChanged())
			{
				return internalUnselectedStyle;
			}
			return null;
		}

		/// <summary>
		/// Accepts null (returns null), ready-made solid, gradient or pattern colors unchanged,
		/// color strings, and JSON color objects; any other value throws FillStyleException.
		/// </summary>
		private IColor ToColor(object value)
		{
			if (value == null)
			{
				return null;
			}
			if (value is ISolidColor || value is ILinearGradient || value is IRadialGradient || value is IPatternColor)
			{
				return (IColor)value;
			}
			if (HashHelper._anyObjectIsString(value))
			{
				// A string that does not parse as a color throws rather than returning null.
				IColorOption b = ColorOptionParser._toColorOptionFromString(HashHelper._anyObjectToString(value), null);
				if (b != null)
				{
					return ChartStyleConverter._colorFromOption(b);
				}
				throw new ErrorMessageException(ErrorCode.FillStyleException, new object[]
				{
					value
				});
			}
			if (JsonElementReader.IsJsonObject(value))
			{
                // The cast requires the value to be a boxed JsonElement; a JSON object the
                // converter rejects yields null instead of an exception.
                var element = (System.Text.Json.JsonElement)value;
                bool? strict = default(bool?);
                var jsonSerializerOptions = new ParseOptions(strict);
                var valueConverter = new ColorOptionConverter(true);
                if (valueConverter._canConvert(element, jsonSerializerOptions))
                {
                    return ChartStyleConverter._colorFromOption(valueConverter._fromJson(element, jsonSerializerOptions));
                }
                return null;
            }
			throw new ErrorMessageException(ErrorCode.FillStyleException, new object[]
			{
				value
			});
		}

		public bool _isFiltered()
		{
			TSlices a = seriesModel;
			// A series counts as filtered when either its model is filtered or the legend has
			// hidden it.
			return (a._filtered ? 1 : 0) != 0 || _legendFiltered;
		}

		public void _traversePointView<TContext>(Handler2<IPointView2, TContext> handler, TContext context) where TContext : IHitItem
		{
			TraverseHelpers._traverseArrayWithTraverseContext<IPointView2, TPointView, TContext>(handler, GetPointViews(), context, false);
		}

		/// <summary>
		/// A null build result is not cached, so when no source style exists the build is repeated
		/// on every call.
		/// </summary>
		public IMarkerStyle _getDataPointStyleOption()
		{
			if (dataPointStyleOption == null)
			{
				dataPointStyleOption = BuildDataPointStyleOption();
			}
			return dataPointStyleOption;
		}

		/// <summary>
		/// Returns null only when all three sources are null; otherwise merges plot, series and
		/// internal styles in that order into a fresh object, so even a single source yields a
		/// merged copy rather than the original.
		/// </summary>
		protected IMarkerStyle BuildDataPointStyleOption()
		{
			IMarkerStyle a = _getPlotView()._getDataPointStyleOption();
			IMarkerStyle b = _getSeriesStyleOption();
			IMarkerStyle c = _getInternalSeriesStyleOption();
			if (a == null && b == null && c == null)
			{
				return null;
			}
			OptionsCloner a2 = new OptionsCloner(null, default(bool?));
			StyleOptionMerger._mergeDataPointStyleOption(a2, a);
			StyleOptionMerger._mergeDataPointStyleOption(a2, b);
			StyleOptionMerger._mergeDataPointStyleOption(a2, c);
			return a2;
		}

		/// <summary>
		/// As with the data point style, a null result is rebuilt on each call.
		/// </summary>
		public SelectionStyleOption _getSelectedStyleOption()
		{
			if (selectedStyleOption == null)
			{
				selectedStyleOption = BuildSelectedStyleOption();
			}
			return selectedStyleOption;
		}

		/// <summary>
		/// Merges into a new object only when both plot and series selected styles exist; with just
		/// one, that object itself is returned, not a copy.
		/// </summary>
		protected SelectionStyleOption BuildSelectedStyleOption()
		{
			SelectionStyleOption a = _getPlotView()._getSelectedStyleOption();
			SelectionStyleOption b = GetValidSelectedStyle();
			if (a != null && b != null)
			{
				AdornersOptions h = new AdornersOptions(null, default(bool?));
				StyleOptionMerger._mergeSelectionStyleOption(h, a);
				StyleOptionMerger._mergeSelectionStyleOption(h, b);
				return h;
			}
			if (a != null)
			{
				return a;
			}
			if (b != null)
			{
				return b;
			}
			return null;
		}

		public SelectionStyleOption _getUnselectedStyleOption()
		{
			if (unselectedStyleOption == null)
			{
				unselectedStyleOption = BuildUnselectedStyleOption();
			}
			return unselectedStyleOption;
		}

		/// <summary>
		/// Same rules as the selected style: merge when both exist, otherwise return whichever one
		/// is present, or null.
		/// </summary>
		protected SelectionStyleOption BuildUnselectedStyleOption()
		{
			SelectionStyleOption a = _getPlotView()._getUnselectedStyleOption();
			SelectionStyleOption b = GetValidUnselectedStyle();
			if (a != null && b != null)
			{
				AdornersOptions h = new AdornersOptions(null, default(bool?));
				StyleOptionMerger._mergeSelectionStyleOption(h, a);
				StyleOptionMerger._mergeSelectionStyleOption(h, b);
				return h;
			}
			if (a != null)
			{
				return a;
			}
			if (b != null)
			{
				return b;
			}
			return null;
		}

		public bool _isHover()
		{
			return isHover;
		}

		public void _updateHover(bool value)
		{
			if (isHover != value)
			{
				isHover = value;
			}
		}

		/// <summary>
		/// True only when every point is selected; a series with no points reports true.
		/// </summary>
		public bool _isSelected()
		{
			using (System.Collections.Generic.List<TPointView>.Enumerator a = GetPointViews().GetEnumerator())
			{
				while (a.MoveNext())
				{
					TPointView b = a.Current;
					if (!b._isSelected())
					{
						return false;
					}
				}
			}
			return true;
		}

		/// <summary>
		/// Pushes the value to every point; the series keeps no selection flag of its own.
		/// </summary>
		public void _updateSelected(bool value)
		{
			using (System.Collections.Generic.List<TPointView>.Enumerator b = GetPointViews().GetEnumerator())
			{
				while (b.MoveNext())
				{
					b.Current._updateSelected(value);
				}
			}
		}

		public string Id()
		{
			if (id == null)
			{
                id = _getPlotView().Id() + this.GetIdSuffix();
			}
			return id;
		}

		public void _applyConditionFormattingRule(IConditionalFormattingRule rule)
		{
			rule._evaluate(this);
		}

		public void _afterApplyConditionFormattingRules()
		{
		}

		/// <summary>
		/// A single-segment path sets a series property directly; longer paths start from the
		/// object named by the first segment, walk the middle segments, and set the last one on the
		/// object reached.
		/// </summary>
		public void _setRuleActionPropertyValue(string path, object value)
		{
			if (HashHelper._isNullOrEmptyString(path))
			{
				return;
			}
			System.Collections.Generic.List<string> parts = PathTemplates.slicePathArray(path);
			string name = ArrayExtensions.Get(parts, 0);
			if (parts.Count == 1)
			{
				this.ApplyPropertyValue(name, value);
				return;
			}
			// Only "style" yields a root object, so other multi-segment paths end without changing
			// anything.
			object target = GetStylePropertyValue(name);
			System.Collections.Generic.List<string> rest = ArrayExtensions.slice(parts, 1);
			for (int index = 0; index < rest.Count - 1; index++)
			{
				string key = ArrayExtensions.Get(rest, index);
				// When the object reached so far handles rule actions itself, the remaining
				// segments, joined with an empty separator, are handed to it and walking stops.
				if (target is IRuleActionSetter)
				{
					(target as IRuleActionSetter)._setRuleActionPropertyValue(ArrayExtensions.Join(rest, ""), value);
					return;
				}
				target = ValuePathResolver._getValueFromPath(target, key);
				if (target == null)
				{
					return;
				}
			}
			if (target != null)
			{
				HashHelper._setPropertyValue(target, ArrayExtensions.Get(rest, rest.Count - 1), value);
			}
		}

		/// <summary>
		/// Recognizes only color, selected and hover; other names are ignored here, and subclasses
		/// may override to add more.
		/// </summary>
		protected virtual void ApplyPropertyValue(string name, object value)
		{
            if (name == "color")
			{
				// Goes through the color setter, which stores the parsed color as the series color
				// override.
				this.color = this.ToColor(value);
				return;
			}
			if (name == "selected")
			{
				this.selected = HashHelper._anyObjectToBoolean(value);
				return;
			}
			if (name == "hover")
			{
				this.hover = HashHelper._anyObjectToBoolean(value);
			}
		}

		/// <summary>
		/// Reading style creates the internal style builder if needed, so a rule action on a style
		/// path works on that builder.
		/// </summary>
		protected object GetStylePropertyValue(string name)
		{
			if (name == "style")
			{
				return this.style;
			}
			return null;
		}

		/// <summary>
		/// No hit target at series level unless a subclass overrides this.
		/// </summary>
		public virtual IHitTestResult _hitTest(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter)
		{
			return null;
		}

		public ElementType ElementKind
		{
			get
			{
				return ElementType.SERIES;
			}
		}

		public IChartElement3 parent
		{
			get
			{
				return _getPlotView();
			}
		}

		/// <summary>
		/// Reads the items of the model's data slices each time, with no caching.
		/// </summary>
		public System.Collections.Generic.List<object> items
		{
			get
			{
				TSlices a = seriesModel;
				return a._dataSlices._getItems();
			}
		}

		public bool selected
		{
			get
			{
				return _isSelected();
			}
			set
			{
				_updateSelected(value);
			}
		}

		public bool hover
		{
			get
			{
				return _isHover();
			}
			set
			{
				_updateHover(value);
			}
		}

		public IMarkerStyle style
		{
			get
			{
				if (internalSeriesStyle == null)
				{
					internalSeriesStyle = CreateStyle();
				}
				return internalSeriesStyle;
			}
		}

		public SelectionStyleOption selectedStyle
		{
			get
			{
				if (internalSelectedStyle == null)
				{
					internalSelectedStyle = CreateSelectedStyle();
				}
				return internalSelectedStyle;
			}
		}

		public SelectionStyleOption unselectedStyle
		{
			get
			{
				if (internalUnselectedStyle == null)
				{
					internalUnselectedStyle = CreateUnselectedStyle();
				}
				return internalUnselectedStyle;
			}
		}

		/// <summary>
		/// Point views that do not implement IPointModel are dropped, so the count can be smaller
		/// than the number of point views.
		/// </summary>
		public System.Collections.Generic.List<IPointModel> points
		{
			get
			{
				var array = GetPointViews();
				System.Collections.Generic.List<IPointModel> b = ArrayExtensions.Map<IPointModel, TPointView>(array, (point) => point is IPointModel ? point as IPointModel : null);
				return ArrayExtensions.filter(b, (a) => a != null);
			}
		}

		public System.Collections.Generic.List<IPointModel> visiblePoints
		{
			get
			{
				var array = GetPointViews();
				// Keeps only points that are both visible and IPointModel instances.
				System.Collections.Generic.List<IPointModel> b = ArrayExtensions.Map<IPointModel, TPointView>(array, (point) => point._isVisible() && point is IPointModel ? point as IPointModel : null);
				return ArrayExtensions.filter(b, (a) => a != null);
			}
		}

		public IColor color
		{
			get
			{
				return _getSeriesColor();
			}
			set
			{
				_setSeriesColor(value);
			}
		}

		/// <summary>
		/// Scans non-empty points and adopts the first legend color; for example, legend colors red
		/// then red give red, which is cached, while red then blue give null and stop the scan. A
		/// null result, including the case where every point is empty, is recomputed on the next
		/// call.
		/// </summary>
		public IColor _getSeriesColor()
		{
			if (seriesColor == null)
			{
				using (System.Collections.Generic.List<TPointView>.Enumerator a = GetPointViews().GetEnumerator())
				{
					while (a.MoveNext())
					{
						TPointView b = a.Current;
						if (!b._isEmptyModel())
						{
							if (seriesColor != null && !seriesColor.equalsWith(b._getLegendColor()))
							{
								seriesColor = null;
								break;
							}
							seriesColor = b._getLegendColor();
						}
					}
				}
			}
			return seriesColor;
		}

		/// <summary>
		/// A non-null value overrides the computed color; setting null makes the next read
		/// recompute it from the points.
		/// </summary>
		public void _setSeriesColor(IColor value)
		{
			seriesColor = value;
		}

		public System.Collections.Generic.List<IShape> shapes
		{
			get
			{
				return _shapes();
			}
		}

		public override IInterfaceQueryable queryInterface(string name)
		{
			// These five names resolve to this series; any other name is passed to the base class.
			if (name == "Chart.IHitTest" || name == "Chart.IConditionFormattingProvider" || name == "Chart.IObject" || name == "Series" || name == "Chart.IDataContextSource")
			{
				return this;
			}
			return base.queryInterface(name);
		}
	}
}
