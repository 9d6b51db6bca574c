/*
 * Provides the shared base for chart axis views: it ties an axis definition to the coordinate
 * system view that owns it, and builds the axis's data model, scale, tick labels, grid lines,
 * ticks, title and unit label. The constructor creates the data model and the policy objects from
 * the definition's plugins. Callers then run _createAxisScale to build and attach the scale,
 * _layout to reset label visibility and overlap before derived layout, and the render override to
 * draw inside a transform and a group named by axis type. Derived classes supply tick label
 * creation and the actual axis drawing, and they fill the grid line and tick lists. The scale
 * calls back into HandleScaleChanged when it changes, which clears the cached category value
 * views.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract partial class AxisViewBase<TDefinition, TCoordinateSystemView> : ChartElementBase2<TCoordinateSystemView>, IAxisView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IIdentifiableView, IDimensionApplier, IAxisModel, ITickBuilder, ILabelTraversal, IAxisDataView, IShapesContainer where TDefinition : ILayoutContext where TCoordinateSystemView : ICoordinateSystemView
	{
		/// <summary>
		/// Built lazily by Id() from the owner's id plus GetIdSuffix(), and kept for the life of
		/// the view.
		/// </summary>
		private string cachedId;
		/// <summary>
		/// Starts as RectangleValue.ReadOnlyRect and changes only through SetRectangle; the render
		/// override draws nothing while this is null.
		/// </summary>
		private IRectangle rectangle;
		private readonly ITitleView titleView;
		private readonly IRotatedLabelView unitLabelView;
		private readonly List<IGridLineView> majorGridLineViews;
		private readonly List<IGridLineView> minorGridLineViews;
		private readonly List<IRotateLineProvider> majorTickViews;
		private readonly List<IRotateLineProvider> minorTickViews;
		/// <summary>
		/// Plain flag kept for callers through _getExpand/_setExpand; nothing in this class reads
		/// it.
		/// </summary>
		private bool expand;
		/// <summary>
		/// Multiplier used by ComputeTickLength for TickMark.small; read once from EmbeddedArrays
		/// in the constructor.
		/// </summary>
		private readonly double defaultTickFactor;
		/// <summary>
		/// When set, _getAcutalOrigin returns it in place of the definition's origin.
		/// </summary>
		private double ?origin;
		/// <summary>
		/// Null means no direction has been assigned; _isMirror reports true as soon as any value,
		/// true or false, is set.
		/// </summary>
		private bool ?isForwardDirection;
		protected readonly IValueFormatter stringFormatter;
		protected readonly ILabelOverlapResolver overlapPolicy;
		protected IAxisDataModel axisDataModel;
		protected readonly TDefinition definition;
		private double ?autoAngle;
		private global::GrapeCity.DataVisualization.Options.TextOverflow ?autoOverflow;
		private IAxisScaleModel scaleModel;
		/// <summary>
		/// Lazily filled by _categoryValueViews and set back to null by ResetCategoryCache whenever
		/// the scale reports a change.
		/// </summary>
		protected List<IAxisValue> categoryValueViewCache;
		protected readonly IAxisLabelLayoutPolicy axisLabelLayoutPolicy;
		protected readonly IGridLineDisplayPolicy gridLineDisplayPolicy;

		protected abstract IAxisPart CreateTickLabelView(string text, double value, ChartValue itemValue, List<ChartValue> labelKeys);

		protected abstract void DrawAxis(IChartRenderer renderer, IRenderContext context);

		protected abstract void DrawAxisForeground(IChartRenderer renderer, IRenderContext context);

		public abstract IAxisSizeMeasure _measure(IChartRenderer a, ISize b);

		/// <summary>
		/// The order matters. The base constructor sets the owner before CreateAxisDataModel reads
		/// the coordinate system's plot views, and definition is assigned before the virtual
		/// CreateTitleView and CreateUnitLabelView run. Any override of those runs before the
		/// derived constructor body, so it can use only base state.
		/// </summary>
		public AxisViewBase(TCoordinateSystemView a, TDefinition b) : base(a)
		{
			rectangle = RectangleValue.ReadOnlyRect;
			isForwardDirection = default(bool?);
			_autoAngle = default(double?);
			_autoOverflow = default(global::GrapeCity.DataVisualization.Options.TextOverflow?);
			categoryValueViewCache = null;
			definition = b;
			titleView = CreateTitleView();
			unitLabelView = CreateUnitLabelView();
			majorGridLineViews = new List<IGridLineView>();
			minorGridLineViews = new List<IGridLineView>();
			majorTickViews = new List<IRotateLineProvider>();
			minorTickViews = new List<IRotateLineProvider>();
			// Reads the same EmbeddedArrays entry that ComputeTickLength uses as its starting
			// factor, so small ticks get that factor unless this field is changed.
			defaultTickFactor = EmbeddedArrays.GetDouble(1);
			axisDataModel = CreateAxisDataModel();
			_scaleModel = new AxisScaleWrapper();
			// The label layout policy receives this view plus the definition's plugin settings and
			// collection. The grid line policy and the formatter below receive only the plugin
			// settings and collection.
			axisLabelLayoutPolicy = AxisLabelLayoutPolicyBuilders
				.defaultBuildInAxisLabelLayoutPolicyBuilders()
				._axisLabelLayoutPolicy(this, definition._option.plugins, definition._pluginCollection);
			gridLineDisplayPolicy = GridLineDisplayPolicyBuilders
				._defaultBuildInGridLineDisplayPolicyBuilders()
				._gridLineDisplayPolicy(definition._option.plugins, definition._pluginCollection);
			stringFormatter = FormatBuilders
				._defaultBuildInstringFormatBuilders()
				._stringFormating(definition._option.plugins, definition._pluginCollection);
			// GetOverlappingLabels falls back to hide when the option is unset, so by default the
			// resolver is AxisLabelOverlapAdjuster.
			overlapPolicy = CreateOverlapPolicy(GetOverlappingLabels());
		}

		public double ?_autoAngle
		{
			get
			{
				return autoAngle;
			}
			set
			{
				autoAngle = value;
			}
		}

		public global::GrapeCity.DataVisualization.Options.TextOverflow ?_autoOverflow
		{
			get
			{
				return autoOverflow;
			}
			set
			{
				autoOverflow = value;
			}
		}

		public IAxisScaleModel _scaleModel
		{
			get
			{
				return scaleModel;
			}
			set
			{
				scaleModel = value;
			}
		}

		public IRectangle _rectangle()
		{
			return rectangle;
		}

		protected void SetRectangle(IRectangle a)
		{
			rectangle = a;
		}

		/// <summary>
		/// Picks the label format in order of precedence: the axis format option, then the data
		/// model's format for the label keys, then a precision format derived from the scale for
		/// marker-type values. After that, when a formatter exists, its default number or date
		/// format is returned directly. Null is returned when none of these applies.
		/// </summary>
		public string _getLabelFormat(ChartValue a, List<ChartValue> b)
		{
			double ?e = default(double ?), f = default(double ?), g = default(double ?);
			string c = null;
			IValueFormat d = _getDefinition()._option.format;
			if (d != null)
			{
				c = d.value;
			}
			if (c == null)
			{
				c = axisDataModel._getLabelFormat(b);
			}
			if (c == null)
			{
				// The step is (maximum - minimum) / tick number, with unset values counted as 0,
				// and a non-NaN major unit replaces it. For example, a maximum of 100, a minimum
				// of 0 and 5 ticks give a step of 20. Its fractional part is 0, so
				// GetPrecisionFormat returns "0".
				if (ValueConverter2.IsMarkerType(a))
				{
					e = _scaleModel._maximum;
					f = _scaleModel._minimum;
					g = _scaleModel._getTickNumber();
					double q = e.HasValue ? e.Value : 0;
					double r = q - (f.HasValue ? f.Value : 0);
					double ?t = r / (g.HasValue ? g.Value : 0);
					if (!NumberUtil.isNaN(_scaleModel._majorUnit))
					{
						t = _scaleModel._majorUnit;
					}
					c = GetPrecisionFormat(t);
				}
			}
			if (c == null)
			{
				if (stringFormatter != null)
				{
					if (ValueConverter2.IsMarkerType(a))
					{
						return stringFormatter.defaultFormat(global::GrapeCity.DataVisualization.Options.DataType.number, false);
					}
					else if (ValueConverter2.IsDateValue(a))
					{
						return stringFormatter.defaultFormat(global::GrapeCity.DataVisualization.Options.DataType.date, false);
					}
				}
			}
			return c;
		}

		/// <summary>
		/// Turns a step size into a format string. A null step gives "0" or "scientific" depending
		/// on its rounded value. Otherwise the format is "0" when GetDecimalDigits returns zero or
		/// less, and "0" followed by the digit count when it returns more.
		/// </summary>
		private string GetPrecisionFormat(double ?a)
		{
			if (!a.HasValue)
			{
				double d = MathHelper.round(a);
				if (d == 0 || NumberUtil.isNaN(d))
				{
					return "0";
				}
				return "scientific";
			}
			double b = a.Value;
			int c = GetDecimalDigits(b);
			if (c <= 0)
			{
				return "0";
			}
			return "0" + c.ToString();
		}

		/// <summary>
		/// Counts the decimal places needed by the fractional part of a positive step. Zero,
		/// negative and NaN inputs and whole numbers give 0. For example, 2.25 leaves 0.25, whose
		/// log10 is about -0.6, which floors to -1 and is negated to 1. The count is returned only
		/// when it exceeds the EmbeddedArrays threshold; otherwise the result is 0.
		/// </summary>
		private int GetDecimalDigits(double a)
		{
			if ((a <= 0) || NumberUtil.isNaN(a))
			{
				return 0;
			}
			a -= MathHelper.floor(a);
			if (a == 0)
			{
				return 0;
			}
			int b = (int) MathHelper.floor(MathHelper.log(a) / MathHelper.LN10);
			b = -b;
			if (b > EmbeddedArrays.GetInt(2))
			{
				return b;
			}
			return 0;
		}

		/// <summary>
		/// Maps the overlapping-labels option to a resolver. hide, rotated and stagger each have
		/// their own type, and any other value falls back to LegendOverlapAdjuster.
		/// </summary>
		protected ILabelOverlapResolver CreateOverlapPolicy(global::GrapeCity.DataVisualization.Options.OverlappingLabels a)
		{
			if (a == global::GrapeCity.DataVisualization.Options.OverlappingLabels.hide)
			{
				return new AxisLabelOverlapAdjuster();
			}
			else if (a == global::GrapeCity.DataVisualization.Options.OverlappingLabels.rotated)
			{
				return new PlotAreaOverlapAdjuster();
			}
			else if (a == global::GrapeCity.DataVisualization.Options.OverlappingLabels.stagger)
			{
				return new SetOverlapResolver();
			}
			return new LegendOverlapAdjuster();
		}

		/// <summary>
		/// Hook run last by _layout, after label visibility and overlap state have been reset and
		/// PrepareLayout has run.
		/// </summary>
		protected virtual void OnLayoutRender(IChartRenderer a, IRectangle b, IRenderContext c)
		{
		}

		/// <summary>
		/// Hit testing only answers for the view's own z level. It checks major grid lines, minor
		/// grid lines, tick labels, the unit label and then the title, and returns the first
		/// non-null result. This order decides which part wins where parts overlap.
		/// </summary>
		public virtual IHitTestResult _hitTest(IPoint2 a, int b, IPredicate<IHitTestResult> c)
		{
			if (_zLevel != b)
			{
				return null;
			}
			IHitTestResult d = null;
			foreach (var g in _majorGridLineViews())
			{
				d = g._hitTest(a, b, c);
				if (d != null)
				{
					return d;
				}
			}
			foreach (var g in _minorGridLineViews())
			{
				d = g._hitTest(a, b, c);
				if (d != null)
				{
					return d;
				}
			}
			foreach (var g in _labelViews())
			{
				// Each label is cast to ChartItemBase2, so every label view returned by
				// _labelViews must derive from it or this throws.
				d = ((ChartItemBase2) g)._hitTest(a, b, c);
				if (d != null)
				{
					return d;
				}
			}
			IRotatedLabelView e = GetUnitLabelView();
			if (e != null)
			{
				d = e._hitTest(a, b, c);
				if (d != null)
				{
					return d;
				}
			}
			ITitleView f = _titleView();
			if (f != null)
			{
				d = f._hitTest(a, b, c);
				if (d != null)
				{
					return d;
				}
			}
			return null;
		}

		/// <summary>
		/// Collects the text encoding definitions of every plot in the owning coordinate system and
		/// builds the data model from them through the built-in policy and the definition's
		/// plugins.
		/// </summary>
		protected IAxisDataModel CreateAxisDataModel()
		{
			List<IAliasedFieldDefinition> a = new List<IAliasedFieldDefinition>();
			IPlotView[] b = _getCoordinateSystemView()._getPlotViews();
			for (int c = 0; c < b.Length; c++)
			{
				foreach (IAliasedFieldDefinition e in b[c]._getPlotDefinition()._getEncodingsDefinition()._textEncodingDefinitions)
				{
					ArrayExtensions.Append(a, e);
				}
			}
			AxisDataModelPolicy n = AxisDataModelPolicy._buildInAxisDataModels();
			return n._createAxisDataModel(a, null, definition._option.plugins, definition._pluginCollection);
		}

		/// <summary>
		/// Returns 0 for TickMark.none. Otherwise it returns an EmbeddedArrays constant times (the
		/// constant's base factor + a per-mark factor) times the given size. Small uses
		/// defaultTickFactor, large uses another EmbeddedArrays entry, and full uses 0. Any other
		/// mark keeps the base factor as its own factor.
		/// </summary>
		protected double ComputeTickLength(global::GrapeCity.DataVisualization.Options.TickMark a, double b)
		{
			double c = 0;
			double d = b;
			double e = EmbeddedArrays.GetDouble(1);
			global::GrapeCity.DataVisualization.Options.TickMark f = a;
			if (f == global::GrapeCity.DataVisualization.Options.TickMark.small)
			{
				e = defaultTickFactor;
			}
			else if (f == global::GrapeCity.DataVisualization.Options.TickMark.large)
			{
				e = EmbeddedArrays.GetDouble(25);
			}
			else if (f == global::GrapeCity.DataVisualization.Options.TickMark.full)
			{
				e = 0;
			}
			if (f != global::GrapeCity.DataVisualization.Options.TickMark.none)
			{
				c += EmbeddedArrays.GetDouble(27) * (EmbeddedArrays.GetDouble(1) + e) * d;
			}
			return c;
		}

		/// <summary>
		/// Uses the label angle from the definition first, then the automatic angle set during
		/// layout, and 0 when neither exists.
		/// </summary>
		public double ?_getCorrectAngle()
		{
			double ?a = GetLabelAngle();
			if (!a.HasValue)
			{
				if (_autoAngle.HasValue)
				{
					a = _autoAngle;
				}
				else
				{
					a = 0;
				}
			}
			return a;
		}

		/// <summary>
		/// Returns null for any scale type other than ordinal, linear, log or time.
		/// </summary>
		private IScaleBuilder GetScaleBuilder(global::GrapeCity.DataVisualization.Options.ValueScaleType a)
		{
			if (a == global::GrapeCity.DataVisualization.Options.ValueScaleType.ordinal)
			{
				return OrdinalAxisScaleBuilder.defaultOrdinalAxisScaleBuilder;
			}
			else if (a == global::GrapeCity.DataVisualization.Options.ValueScaleType.linear)
			{
				return DefaultLinearScaleBuilder.defaultLinearAxisScaleBuilder;
			}
			else if (a == global::GrapeCity.DataVisualization.Options.ValueScaleType.log)
			{
				return DefaultLogScaleBuilder.defaultLogAxisScaleBuilder;
			}
			else if (a == global::GrapeCity.DataVisualization.Options.ValueScaleType.time)
			{
				return TimeAxisScaleBuilder.defaultTimeAxisScaleBuilder;
			}
			return null;
		}

		public double ?_getAcutalOrigin()
		{
			double ?a = origin;
			if (!a.HasValue)
			{
				a = GetOrigin();
			}
			return a;
		}

		/// <summary>
		/// Computed on first call only, so a later change to the coordinate system's id does not
		/// reach an axis that already built its id.
		/// </summary>
		public string Id()
		{
			if (cachedId == null)
			{
				cachedId = _getCoordinateSystemView().Id() + GetIdSuffix();
			}
			return cachedId;
		}

		protected virtual string GetIdSuffix()
		{
			return HashHelper._hashCode("axis");
		}

		/// <summary>
		/// Builds a new one-element list on every read, holding the bounding shape from _shape().
		/// </summary>
		public List<IShape> shapes
		{
			get
			{
				return new List<IShape>{_shape()};
			}
		}

		/// <summary>
		/// Builds a tick from a scale value: it resolves the dimension value and label keys from
		/// the data model, formats the text through the default label builder, and lets the derived
		/// class create the view.
		/// </summary>
		public ITickValue _buildTickValue(double a)
		{
			ChartValue b = _itemValue(a);
			List<ChartValue> c = axisDataModel._getLabelKeys(a);
			string d = AxisLabelBuilder.defaultAxisLabelBuilder().buildLabel(this, stringFormatter, b, c);
			return CreateTickLabelView(d, a, b, c);
		}

		public void applyConditionalFormat()
		{
			new ConditionalFormattingApplier()._apply(this);
		}

		public global::GrapeCity.DataVisualization.Options.ElementType ElementKind
		{
			get
			{
				return global::GrapeCity.DataVisualization.Options.ElementType.axis;
			}
		}

		public IChartElement3 parent
		{
			get
			{
				return ChartDefaults._findViewModel(_getCoordinateSystemView()._getLayoutView());
			}
		}

		public double ?min
		{
			get
			{
				return _scaleModel._minimum;
			}
		}

		public double ?max
		{
			get
			{
				return _scaleModel._maximum;
			}
		}

		public double ?majorUnit
		{
			get
			{
				return _scaleModel._majorUnit;
			}
		}

		public double ?minorUnit
		{
			get
			{
				return _scaleModel._minorUnit;
			}
		}

		public global::GrapeCity.DataVisualization.Options.AxisPosition position
		{
			get
			{
				return _position();
			}
		}

		public global::GrapeCity.DataVisualization.Options.AxisType axisType
		{
			get
			{
				return definition._option.type;
			}
		}

		/// <summary>
		/// Both axis names return the view itself. The collection names wrap current state. The
		/// title collection is null when there is no title view, and the grid line collection joins
		/// major lines followed by minor lines. Any other name goes to the base class.
		/// </summary>
		public override IInterfaceQueryable queryInterface(string a)
		{
			if (a == "CategoryAxis" || a == "NumericAxis")
			{
				return this;
			}
			if (a == "TitleCollection")
			{
				ITitleView b = _titleView();
				if (b == null)
				{
					return null;
				}
				return new TitleProvider(b);
			}
			else if (a == "GridLineCollection")
			{
				return new GridLineCollection(ArrayExtensions.concat(_majorGridLineViews(), _minorGridLineViews()));
			}
			else if (a == "LabelCollection")
			{
				return new LabelCollection(_labelViews());
			}
			else if (a == "ValueCollection")
			{
				return new CategoryValueWrapper(_categoryValueViews());
			}
			return base.queryInterface(a);
		}

		/// <summary>
		/// The shape has no rotation and is centred on the current rectangle, so this needs a
		/// non-null rectangle.
		/// </summary>
		public virtual IShape _shape()
		{
			return new RotatedRectangle(_rectangle().center.x, _rectangle().center.y, _rectangle().width, _rectangle().height, 0);
		}

		/// <summary>
		/// Pushes unit settings onto a freshly built scale. NaN units are skipped. Date scales also
		/// get the base, major and minor date modes, and padded scales get the same axis padding at
		/// both ends of the domain.
		/// </summary>
		private void ApplyUnitSettings(IScale2 a)
		{
			double ?b = GetMajorUnitOrDefault();
			if (b.HasValue)
			{
				if (!NumberUtil.isNaN(b))
				{
					a._setMajorUnit(b);
				}
			}
			double ?c = GetMinorUnitOrDefault();
			if (c.HasValue)
			{
				if (!NumberUtil.isNaN(c))
				{
					a._setMinorUnit(c.Value);
				}
			}
			a._setReversed(__n72ba16ee1da56ea45821071e());
			if (a is IDateScale)
			{
				((IDateScale) a)._setBaseDateMode(GetBaseDateMode());
				((IDateScale) a)._setMajorDateMode(GetMajorDateMode());
				((IDateScale) a)._setMinorDateMode(GetMinorDateMode());
			}
			if (a is IPaddedScale)
			{
				IPaddedScale f = (IPaddedScale) a;
				f._setDomainPadding(new List<double>{definition._option.axisPadding, definition._option.axisPadding});
			}
		}

		public void _resetAxisDataModel()
		{
			axisDataModel._reset();
		}

		public void _applyDimension(IDimension a)
		{
			axisDataModel._applyDimension(a);
		}

		public void _applyHierarchicalDimension(IDimension a)
		{
			axisDataModel._applyHierarchicalDimension(a);
		}

		public List<IDimension> _getDimensions()
		{
			return ArrayExtensions.asArray(axisDataModel._getDimensions());
		}

		public ChartValue _getTokenValue(string a, List<ChartValue> b)
		{
			return axisDataModel._getTokenValue(a, b);
		}

		public void _applyOverlayDomain(IMinMax a)
		{
			axisDataModel._applyOverlayDomain(a);
		}

		public IMinMax _getOverlayDomain()
		{
			return axisDataModel._getOverlayDomain();
		}

		public global::GrapeCity.DataVisualization.Options.ValueScaleType _getScaleType()
		{
			return axisDataModel._getValueScaleType();
		}

		public ChartValue _itemValue(double a)
		{
			return axisDataModel._getDimensionValue(a);
		}

		/// <summary>
		/// The steps run in order. The scale is built by the builder for the data model's scale
		/// type, with HandleScaleChanged as its change callback. It is stored on the scale model
		/// before ptv and ApplyUnitSettings run on it, so later readers of _scaleModel see this
		/// scale.
		/// </summary>
		public IScale2 _createAxisScale()
		{
			IScale2 b = default(IScale2);
			ChartSeries3 a = CreateScalePolicy();
			b = GetScaleBuilder(_getScaleType())
				.build(definition._option, this, a, new ScaleCallback(HandleScaleChanged));
			_scaleModel._scale = b;
			ptv(b, _getScaleType(), definition._option);
			ApplyUnitSettings(b);
			return b;
		}

		protected virtual void OnScaleChanged(IScale2 a)
		{
			ResetCategoryCache(a);
		}

		protected ChartSeries3 CreateScalePolicy()
		{
			return AxisScalePolicyFactory._defaultBuildInAxisScalePolicyBuilders()
				._axisScalePolicy(
					this,
					_getScaleType(),
					definition._option.plugins,
					definition._pluginCollection);
		}

		public bool _getExpand()
		{
			return expand;
		}

		public void _setExpand(bool a)
		{
			expand = a;
		}

		public ITitleView _titleView()
		{
			return titleView;
		}

		protected IRotatedLabelView GetUnitLabelView()
		{
			return unitLabelView;
		}

		public List<IGridLineView>_majorGridLineViews()
		{
			return majorGridLineViews;
		}

		public List<IGridLineView>_minorGridLineViews()
		{
			return minorGridLineViews;
		}

		protected List<IRotateLineProvider>GetMajorTickViews()
		{
			return majorTickViews;
		}

		protected List<IRotateLineProvider>GetMinorTickViews()
		{
			return minorTickViews;
		}

		protected virtual ITitleView CreateTitleView()
		{
			return new TitleElement3(this);
		}

		protected virtual IRotatedLabelView CreateUnitLabelView()
		{
			IUnitLabel a = definition._option.unitLabel;
			if (a != null)
			{
				return new TextLabel2(this, a);
			}
			return null;
		}

		protected virtual IRotateLineProvider CreateTickView(double a, AngledSegment b, IStyle2 c)
		{
			return new AxisTickView(this, a, b, c);
		}

		/// <summary>
		/// By default the labels are the major tick value models of the current scale model,
		/// re-read on every call.
		/// </summary>
		public virtual List<IAxisLabelView>_labelViews()
		{
			return ArrayExtensions.asArray<IAxisLabelView>(_majorTickLabelViews());
		}

		public List<IAxisPart>_majorTickLabelViews()
		{
			return ArrayExtensions.asArray<IAxisPart>(_scaleModel._majorTickValueModels());
		}

		protected void ResetCategoryCache(IScale2 a)
		{
			categoryValueViewCache = null;
		}

		/// <summary>
		/// The cache is built once per scale. Scales that are not IDataTicksScale get an empty
		/// list, and a scale change clears the cache so the next call rebuilds it.
		/// </summary>
		public List<IAxisValue>_categoryValueViews()
		{
			if (categoryValueViewCache == null)
			{
				if (_scaleModel._scale is IDataTicksScale)
				{
					categoryValueViewCache = CreateCategoryValueViews((IDataTicksScale)_scaleModel._scale);
				}
				else
				{
					categoryValueViewCache = new List<IAxisValue>();
				}
			}
			return categoryValueViewCache;
		}

		protected virtual List<IAxisValue> CreateCategoryValueViews(IDataTicksScale a)
		{
			return new List<IAxisValue>();
		}

		protected virtual void PrepareLayout()
		{
		}

		/// <summary>
		/// Every label is made visible and the overlap resolver is reset before PrepareLayout and
		/// OnLayoutRender run. Hiding done in an earlier layout pass therefore never carries over.
		/// </summary>
		public void _layout(IChartRenderer a, IRectangle b, IRenderContext c)
		{
			List<IAxisLabelView> d = _labelViews();
			for (int e = 0; e < d.Count; e++)
			{
				d[e]._visible = true;
			}
			overlapPolicy._resetOverlap(this);
			PrepareLayout();
			OnLayoutRender(a, b, c);
		}

		/// <summary>
		/// Draws nothing until a rectangle exists. In the label pass it applies the axis text style
		/// and style, and it clips to GetClipRectangle when that is not null. beginTransform and
		/// restoreTransform bracket the group, so drawing inside DrawAxis cannot leak transforms.
		/// </summary>
		protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer a, IRenderContext b)
		{
			if (_rectangle() == null)
			{
				return;
			}
			a.beginTransform();
			var d = GetClipRectangle();
			IRegion e = null;
			if (b._renderLabel)
			{
				ChartStyleConverter._applyTextStyleOption(a, GetTextStyle());
				ChartStyleConverter._applyStyleOption(a, GetStyle());
				if (d != null)
				{
					e = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(d.left, d.top, d.width, d.height);
				}
			}
			a.drawGroup(GetAxisTypeName(), e, null, x => DrawAxis(x, b));
			a.restoreTransform();
		}

		protected virtual IRectangle GetClipRectangle()
		{
			return null;
		}

		/// <summary>
		/// The display policy decides by axis position and render context whether grid lines appear
		/// at all. Visible major lines record their tick values, and a visible minor line whose
		/// tick exactly equals a recorded major tick is not drawn.
		/// </summary>
		protected void DrawGridLines(IChartRenderer a, IRenderContext b)
		{
			if (!ShouldDisplayLabel(b))
			{
				return;
			}
			List<double> c = new List<double>();
			ArrayExtensions.forEach(_majorGridLineViews(), d => {
				if (d != null)
				{
					if (d._isVisible())
					{
						ArrayExtensions.Append(c, d.Tick);
						d._render(a, b);
					}
				}
			});
			ArrayExtensions.forEach(_minorGridLineViews(), d => {
				if (d != null)
				{
					if (d._isVisible())
					{
						if (ArrayExtensions.indexOf(c, d.Tick) >= 0)
						{
							return;
						}
						d._render(a, b);
					}
				}
			});
		}

		/// <summary>
		/// True when any tick equals the value or lies within an EmbeddedArrays tolerance of it. An
		/// exact match sets the flag without stopping the loop, but the result is the same.
		/// </summary>
		private bool ContainsTick(List<double>a, double b)
		{
			bool c = false;
			foreach (double e in a)
			{
				if (e == b)
				{
					c = true;
				}
				else if (MathHelper.abs(e - b) <= EmbeddedArrays.GetDouble(72))
				{
					c = true;
					break;
				}
			}
			return c;
		}

		/// <summary>
		/// Ticks are drawn only outside the label pass and only when the axis position is not none.
		/// </summary>
		protected virtual void DrawTicks(IChartRenderer a, IRenderContext b)
		{
			if (b._renderLabel || _position() == global::GrapeCity.DataVisualization.Options.AxisPosition.none)
			{
				return;
			}
			List<double> d = new List<double>();
			if (GetMajorTickMark() != global::GrapeCity.DataVisualization.Options.TickMark.none)
			{
				foreach (var e in GetMajorTickViews())
				{
					ArrayExtensions.Append(d, e._tick);
					a.drawGroup(
						"MajorGridLine",
						null,
						null,
						x => e._render(x, b));
				}
			}
			if (GetMinorTickMark() != global::GrapeCity.DataVisualization.Options.TickMark.none)
			{
				foreach (var e in GetMinorTickViews())
				{
					// A minor tick that falls on a major tick is normally dropped. It is still
					// drawn when major and minor tick marks differ and neither is full.
					if (!ContainsTick(d, e._tick) || (GetMajorTickMark() != GetMinorTickMark() && GetMajorTickMark() != global::GrapeCity.DataVisualization.Options.TickMark.full && GetMinorTickMark() != global::GrapeCity.DataVisualization.Options.TickMark.full))
					{
						a.drawGroup(
							"MinorGridLine",
							null,
							null,
							x => e._render(x, b));
					}
				}
			}
		}

		protected virtual void DrawLabels(IChartRenderer a, IRenderContext b)
		{
			if (!ShouldDrawLabels(b))
			{
				return;
			}
			ArrayExtensions.forEach(_labelViews(), (d, e) => {
				if (d != null)
				{
					((ChartItemBase2) d)._render(a, b);
				}
			});
		}

		/// <summary>
		/// Drawn only in the label pass and when the labels position is not none; an unset labels
		/// position still counts as not none.
		/// </summary>
		protected void DrawUnitLabel(IChartRenderer a, IRenderContext b)
		{
			IRotatedLabelView c = GetUnitLabelView();
			if (c != null)
			{
				if (b._renderLabel)
				{
					if (_labels() != global::GrapeCity.DataVisualization.Options.AxisPosition.none)
					{
						c._render(a, b);
					}
				}
			}
		}

		protected void DrawTitle(IChartRenderer a, IRenderContext b)
		{
			if (!b._renderLabel)
			{
				return;
			}
			if (_position() == global::GrapeCity.DataVisualization.Options.AxisPosition.none)
			{
				return;
			}
			if (_titleView() == null)
			{
				return;
			}
			_titleView()._render(a, b);
		}

		protected void ApplyAxisStyle(IStyle2 a)
		{
			ICoordinateSystemDefinition b = _getCoordinateSystemView()._getDefinition();
			ChartStyleConverter._applyStyleOption(a, b._getDvConfigOption().style);
			ChartStyleConverter._applyStyleOption(a, b._getPlotAreaOption().style);
			ChartStyleConverter._applyStyleOption(a, GetStyle());
		}

		/// <summary>
		/// Delegates to the grid line display policy built from the plugins in the constructor.
		/// </summary>
		protected bool ShouldDisplayLabel(IRenderContext a)
		{
			return gridLineDisplayPolicy._shouldDisplay(_position(), a);
		}

		protected bool ShouldDrawLabels(IRenderContext a)
		{
			if (a._renderLabel)
			{
				if (_position() != global::GrapeCity.DataVisualization.Options.AxisPosition.none)
				{
					if (_labels() != global::GrapeCity.DataVisualization.Options.AxisPosition.none)
					{
						return true;
					}
				}
			}
			return false;
		}

		/// <summary>
		/// Returns the label shapes and, only when requested and the title is visible, the title's
		/// rotated rectangle appended to them.
		/// </summary>
		public virtual List<RotatedRectangle>_getLayoutShapes(bool a)
		{
			List<RotatedRectangle> b = _getLayoutLabelShapes();
			ITitleView c = _titleView();
			if (a)
			{
				if (c != null)
				{
					if (c._isVisible())
					{
						ArrayExtensions.Append(b, c._rotatedRectangle());
					}
				}
			}
			return b;
		}

		/// <summary>
		/// Gathers a layout box for each visible tick label, unless the labels position is none.
		/// When labels are not none and a visible unit label exists, it also adds an axis-aligned
		/// box built from the unit label's four corners. That box is widened by the title padding:
		/// left and right on a vertical axis, top and bottom on a horizontal one.
		/// </summary>
		public virtual List<RotatedRectangle>_getLayoutLabelShapes()
		{
			List<RotatedRectangle> a = new List<RotatedRectangle>();
			IRotatedLabelView b = GetUnitLabelView();
			global::GrapeCity.DataVisualization.Options.AxisPosition ?c = _labels();
			global::GrapeCity.DataVisualization.Options.AxisPosition d = global::GrapeCity.DataVisualization.Options.AxisPosition.none;
			ArrayExtensions.forEach(_labelViews(), e => {
				if (!e._isVisible())
				{
					return;
				}
				if (_labels() == global::GrapeCity.DataVisualization.Options.AxisPosition.none)
				{
					return;
				}
				var f = _getLabelViewRectangle(e);
				ArrayExtensions.Append(a, ShapeBuilder3._defaultShapeBuilder._BuildRectangleShapeFromRect(f));
			});
			if (c == d)
			{
				return a;
			}
			if (b == null || !b._isVisible())
			{
				return a;
			}
			var g = b._getRotatedRectangle();
			var h = g.leftTop.x;
			var i = g.rightTop.x;
			var j = g.rightBottom.x;
			var k = g.leftBottom.x;
			// The box's left and top come from the huz results and its width and height from the
			// huw results minus those, for x and y in turn.
			var l = MathHelper.huw(h, i, j, k);
			var m = MathHelper.huz(h, i, j, k);
			h = g.leftTop.y;
			i = g.rightTop.y;
			j = g.rightBottom.y;
			k = g.leftBottom.y;
			var n = MathHelper.huw(h, i, j, k);
			var o = MathHelper.huz(h, i, j, k);
			var p = GeometryFactory.buildRectangle(m, o, (l - m), (n - o));
			PaddingOption e = GetTitlePadding();
			if (GetOrientation() == global::GrapeCity.DataVisualization.Chart.Orientation.vertical)
			{
				double q = e == null || e.left == null ? 0 : e.left.value;
				double r = e == null || e.right == null ? 0 : e.right.value;
				p.left -= q;
				p.width += q + r;
			}
			else if (GetOrientation() == global::GrapeCity.DataVisualization.Chart.Orientation.horizontal)
			{
				double s = e == null || e.top == null ? 0 : e.top.value;
				double t = e == null || e.bottom == null ? 0 : e.bottom.value;
				p.top -= s;
				p.height += s + t;
			}
			ArrayExtensions.Append(a, ShapeBuilder3._defaultShapeBuilder._BuildRectangleShapeFromRect(p));
			return a;
		}

		/// <summary>
		/// Builds an axis-aligned box from a label's rotated corners and pads it across the axis.
		/// With a padding option, the missing sides count as 0. Without one, the box moves by the
		/// definition's default padding and grows by that padding times an EmbeddedArrays factor.
		/// The label's rotated rectangle must be a RotatedRectangle, otherwise the cast yields null
		/// and the corner reads fail.
		/// </summary>
		public IRectangle _getLabelViewRectangle(IAxisLabelView a)
		{
			var b = GetLabelPadding();
			RotatedRectangle c = a._getRotatedRectangle() as RotatedRectangle;
			var d = c.leftTop.x;
			var e = c.rightTop.x;
			var f = c.rightBottom.x;
			var g = c.leftBottom.x;
			var h = MathHelper.huz(d, e, f, g);
			var i = MathHelper.huw(d, e, f, g);
			d = c.leftTop.y;
			e = c.rightTop.y;
			f = c.rightBottom.y;
			g = c.leftBottom.y;
			var j = MathHelper.huz(d, e, f, g);
			var k = MathHelper.huw(d, e, f, g);
			IRectangle l = GeometryFactory.buildRectangle(h, j, (i - h), (k - j));
			if (GetOrientation() == global::GrapeCity.DataVisualization.Chart.Orientation.vertical)
			{
				double m = b == null || b.left == null ? 0 : b.left.value;
				double n = b == null || b.right == null ? 0 : b.right.value;
				l.left -= b != null ? m : definition._getDefaultLabelPadding();
				l.width += b != null ? m + n : definition._getDefaultLabelPadding() * EmbeddedArrays.GetDouble(24);
			}
			else if (GetOrientation() == global::GrapeCity.DataVisualization.Chart.Orientation.horizontal)
			{
				double o = b == null || b.top == null ? 0 : b.top.value;
				double p = b == null || b.bottom == null ? 0 : b.bottom.value;
				l.top -= b != null ? o : definition._getDefaultLabelPadding();
				l.height += b != null ? o + p : definition._getDefaultLabelPadding() * EmbeddedArrays.GetDouble(24);
			}
			return l;
		}

		/// <summary>
		/// An unset major unit returns an EmbeddedArrays default; ApplyUnitSettings passes it to
		/// the scale only if it is not NaN.
		/// </summary>
		protected double ?GetMajorUnitOrDefault()
		{
			if (definition._option.majorUnit == null)
			{
				return EmbeddedArrays.GetDouble(2);
			}
			return definition._option.majorUnit.value;
		}

		protected double ?GetMinorUnitOrDefault()
		{
			if (definition._option.minorUnit == null)
			{
				return EmbeddedArrays.GetDouble(2);
			}
			return definition._option.minorUnit.value;
		}

		protected global::GrapeCity.DataVisualization.Options.DateMode ?GetBaseDateMode()
		{
			return definition._option.dateMode;
		}

		protected global::GrapeCity.DataVisualization.Options.DateMode ?GetMajorDateMode()
		{
			IAxisUnit a = definition._option.majorUnit;
			if (a != null)
			{
				return a.dateMode;
			}
			return null;
		}

		protected global::GrapeCity.DataVisualization.Options.DateMode ?GetMinorDateMode()
		{
			IAxisUnit a = definition._option.minorUnit;
			if (a != null)
			{
				return a.dateMode;
			}
			return null;
		}

		protected double GetMajorTickSize()
		{
			double ?a = definition._option.majorTickSize;
			if (a.HasValue)
			{
				return (double) a.Value;
			}
			return EmbeddedArrays.GetDouble(32);
		}

		protected double GetMinorTickSize()
		{
			double ?a = definition._option.minorTickSize;
			if (a.HasValue)
			{
				return (double) a.Value;
			}
			return EmbeddedArrays.GetDouble(24);
		}

		protected virtual global::GrapeCity.DataVisualization.Options.TickMark GetMajorTickMark()
		{
			global::GrapeCity.DataVisualization.Options.TickMark ?a = definition._option.majorTicks;
			if (a.HasValue)
			{
				return a.Value;
			}
			return global::GrapeCity.DataVisualization.Options.TickMark.small;
		}

		protected global::GrapeCity.DataVisualization.Options.TickMark GetMinorTickMark()
		{
			global::GrapeCity.DataVisualization.Options.TickMark ?a = definition._option.minorTicks;
			if (a.HasValue)
			{
				return a.Value;
			}
			return global::GrapeCity.DataVisualization.Options.TickMark.none;
		}

		protected global::GrapeCity.DataVisualization.Options.TickMark GetGroupGrid()
		{
			return definition._option.groupGrid;
		}

		protected StyleOption GetGroupGridStyle()
		{
			return definition._option.groupGridStyle;
		}

		protected bool ShowMajorGrid()
		{
			return definition._option.majorGrid;
		}

		protected bool ShowMinorGrid()
		{
			return definition._option.minorGrid;
		}

		protected TextStyleOption GetTextStyle()
		{
			return definition._option.textStyle;
		}

		protected IPaddedTextStyle GetLabelStyle()
		{
			return definition._option.labelStyle;
		}

		protected IPaddedTextStyle GetTitleStyle()
		{
			return definition._option.titleStyle;
		}

		protected StyleOption GetLineStyle()
		{
			return definition._option.lineStyle;
		}

		protected StyleOption GetStyle()
		{
			return definition._option.style;
		}

		protected virtual bool ShowAxisLine()
		{
			bool ?a = definition._option.axisLine;
			if (a.HasValue)
			{
				return a.Value;
			}
			return true;
		}

		protected PaddingOption GetLabelPadding()
		{
			IPaddedTextStyle a = GetLabelStyle();
			if (a != null)
			{
				return a.padding;
			}
			return null;
		}

		protected PaddingOption GetTitlePadding()
		{
			IRotatedLabelView a = GetUnitLabelView();
			if (a == null)
			{
				return null;
			}
			IPaddedTextStyle b = a._getOption().textStyle;
			if (b != null)
			{
				return b.padding;
			}
			return null;
		}

		public virtual global::GrapeCity.DataVisualization.Options.AxisPosition ?_labels()
		{
			return definition._option.labels;
		}

		public virtual global::GrapeCity.DataVisualization.Options.AxisPosition _position()
		{
			global::GrapeCity.DataVisualization.Options.AxisPosition ?a = definition._option.position;
			if (a.HasValue)
			{
				return a.Value;
			}
			return global::GrapeCity.DataVisualization.Options.AxisPosition.left;
		}

		protected virtual double ?GetOrigin()
		{
			return definition._option.origin;
		}

		protected global::GrapeCity.DataVisualization.Options.OverlappingLabels GetOverlappingLabels()
		{
			global::GrapeCity.DataVisualization.Options.OverlappingLabels ?a = definition._option.overlappingLabels;
			if (a.HasValue)
			{
				return a.Value;
			}
			return global::GrapeCity.DataVisualization.Options.OverlappingLabels.hide;
		}

		protected IValueFormat GetFormat()
		{
			return definition._option.format;
		}

		protected global::GrapeCity.DataVisualization.Chart.Orientation GetOrientation()
		{
			return definition._orientation;
		}

		/// <summary>
		/// An explicit title wins. Otherwise the distinct non-empty dimension names are joined with
		/// spaces in dimension order, and the result is null when there are none.
		/// </summary>
		public virtual string _title()
		{
			IAxis2 a = definition._option;
			if (a.title != null)
			{
				return a.title;
			}
			List<string> c = new List<string>();
			IDimension[] d = axisDataModel._getDimensions();
			for (int e = 0; e < d.Length; e++)
			{
				string f = d[e].Name;
				if (f != null && f.Length > 0 && ArrayExtensions.indexOf(c, f) < 0)
				{
					ArrayExtensions.Append(c, f);
				}
			}
			if (c.Count > 0)
			{
				return ArrayExtensions.Join(c, " ");
			}
			return null;
		}

		/// <summary>
		/// Picks an angle from the labelAngle list using the first filtered dimension that has data
		/// fields. With angles [30, 60], one field gives index 0 (30), and three fields give the
		/// last entry (60). With no such dimension, the first angle is used, and an empty or
		/// missing list gives null.
		/// </summary>
		private double ?GetLabelAngle()
		{
			int b = 0;
			List<double ?>a = definition._option.labelAngle;
			b = a != null ? a.Count : 0;
			IDimension[] d = axisDataModel._getDimensions();
			for (int e = 0; e < d.Length; e++)
			{
				IEncodingDefinitionProvider f = d[e]._getDefinition();
				if (f != null)
				{
					if (f._getEncodingDefinition() is IFilteredDefinition)
					{
						IDataFieldDefinition[] g = f._getDataFieldDefinitions();
						if (g != null)
						{
							if (g.Length != 0)
							{
								int h = g.Length - 1;
								if (h < b)
								{
									return ArrayExtensions.Get(a, h);
								}
								if (b <= 0)
								{
									continue;
								}
								return ArrayExtensions.Get(a, b - 1);
							}
						}
					}
				}
			}
			if (b > 0)
			{
				return ArrayExtensions.Get(a, 0);
			}
			return null;
		}

		/// <summary>
		/// Returns one angle per data field of the first filtered dimension, cutting the list or
		/// repeating its last entry. For example, [30] with three fields becomes [30, 30, 30]. An
		/// empty list is returned when no angles or no such dimension exist.
		/// </summary>
		protected List<double ?> GetLabelAngles()
		{
			IDimension[] a = axisDataModel._getDimensions();
			for (int i = 0; i < a.Length; i++)
			{
				IEncodingDefinitionProvider c = a[i]._getDefinition();
				if (c != null)
				{
					if (c._getEncodingDefinition() is IFilteredDefinition)
					{
						IDataFieldDefinition[] d = c._getDataFieldDefinitions();
						if (d != null)
						{
							if (d.Length != 0)
							{
								int e = d.Length;
								List<double ?>b = definition._option.labelAngle;
								if (b == null || b.Count == 0)
								{
									return new List<double?>();
								}
								b = ArrayExtensions.slice(b, 0, e);
								for (int g = b.Count; g < e; g++)
								{
									ArrayExtensions.Append(b, ArrayExtensions.Get(b, b.Count - 1));
								}
								return b;
							}
						}
					}
				}
			}
			return new List<double ?>();
		}

		public bool ?_getIsForwardDirection()
		{
			return isForwardDirection;
		}

		public void _setIsForwardDirection(bool ?a)
		{
			isForwardDirection = a;
		}

		public bool _isMirror()
		{
			return isForwardDirection.HasValue;
		}

		/// <summary>
		/// Starts from an empty style and layers the default line style, the chart config style,
		/// the plot area style and the axis style in that order. It then applies the major or minor
		/// tick style as line settings.
		/// </summary>
		protected IStyle2 CreateTickStyle(bool a)
		{
			IStyle2 i = StyleBuilder
				._buildStyle(default(double ?), null, default(double ?), null, default(double ?), null, default(bool ?));
			ILayoutContext b = _getDefinition();
			ICoordinateSystemDefinition c = _getCoordinateSystemView()._getDefinition();
			StyleBuilder._applyStyle(i, ChartDefaults._defaultLineStyle());
			ChartStyleConverter._applyStyleOption(i, c._getDvConfigOption().style);
			ChartStyleConverter._applyStyleOption(i, c._getPlotAreaOption().style);
			ChartStyleConverter._applyStyleOption(i, b._option.style);
			ChartStyleConverter._applyLineStyleFromStyleOption(i, a ? b._option.majorTickStyle : b._option.minorTickStyle);
			return i;
		}

		protected IStyle2 CreateGroupGridStyle()
		{
			IStyle2 h = StyleBuilder
				._buildStyle(default(double ?), null, default(double ?), null, default(double ?), null, default(bool ?));
			ILayoutContext a = _getDefinition();
			ICoordinateSystemDefinition b = _getCoordinateSystemView()._getDefinition();
			StyleBuilder._applyStyle(h, ChartDefaults._defaultLineStyle());
			ChartStyleConverter._applyStyleOption(h, b._getDvConfigOption().style);
			ChartStyleConverter._applyStyleOption(h, b._getPlotAreaOption().style);
			ChartStyleConverter._applyStyleOption(h, a._option.style);
			ChartStyleConverter._applyLineStyleFromStyleOption(h, a._option.groupGridStyle);
			return h;
		}

		/// <summary>
		/// Names the drawing group in the render override; axis types other than category and
		/// measure give null.
		/// </summary>
		protected string GetAxisTypeName()
		{
			global::GrapeCity.DataVisualization.Options.AxisType a = definition._option.type;
			if (a == global::GrapeCity.DataVisualization.Options.AxisType.category)
			{
				return "category";
			}
			else if (a == global::GrapeCity.DataVisualization.Options.AxisType.measure)
			{
				return "measure";
			}
			return null;
		}

		protected IStyle2 CreateBaseLineStyle()
		{
			return ChartDefaults._defaultLineStyle();
		}

		protected IStyle2 CreateBorderLineStyle()
		{
			return ChartDefaults._defaultLineStyle();
		}

		protected IStyle2 CreateGridLineStyle()
		{
			return ChartDefaults._defaultLineStyle();
		}

		public ILayoutContext _getDefinition()
		{
			return ((ILayoutContext)definition);
		}

		public ICoordinateSystemView _getCoordinateSystemView()
		{
			return (ICoordinateSystemView) _owner;
		}

		public IAxisDataModel _getAxisDataModel()
		{
			return axisDataModel;
		}

		/// <summary>
		/// Visits the title, then the unit label, then every tick label. It stops after the title
		/// or unit label when the context is marked cancelled, and a null context never stops the
		/// walk.
		/// </summary>
		public void _traverseLabelView<TContext>(Handler2<ITextLabelView, TContext> a, TContext b) where TContext : IHitItem
		{
			if (_titleView() != null)
			{
				a(_titleView(), b);
				if (b != null)
				{
					if (b._cancel)
					{
						return;
					}
				}
			}
			if (GetUnitLabelView() != null)
			{
				a(GetUnitLabelView(), b);
				if (b != null)
				{
					if (b._cancel)
					{
						return;
					}
				}
			}
			TraverseHelpers._traverseArrayWithTraverseContext(a, _labelViews(), b, false);
		}

		/// <summary>
		/// Passed to the scale builder in _createAxisScale, so every scale change reaches
		/// OnScaleChanged and clears the category cache unless a derived class overrides that.
		/// </summary>
		private void HandleScaleChanged(IScale2 a)
		{
			OnScaleChanged(a);
		}
	}
}
