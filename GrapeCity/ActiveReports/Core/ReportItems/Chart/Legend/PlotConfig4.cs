/*
 * Holds a chart plot's configuration as typed properties, each tagged with converter attributes
 * and some also with a validator attribute. The constructor gives every backing field a default
 * and then, if a JSON element is supplied, hands this instance and that element to
 * JsonHelper.ApplyStrictOptions. Setters that carry a validator first pass the incoming value
 * through it, along with a string from ResourceStrings.LookupString and this instance, and store
 * what it returns. queryInterface returns this instance for one interface name and null for any
 * other.
 */
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotConfig4 : OptionBase, PlotConfig2, IChartOption, IInterfaceQueryable
    {

        /// <summary>
        /// Backing fields; within this class's code each is written only by its own property
        /// setter, by the constructor, or both.
        /// </summary>
        private AxisMode _axisMode;

        /// <summary>
        /// Nullable on purpose: null is the constructor default and stays distinct from an explicit
        /// false, which the setter's comparison below keeps apart.
        /// </summary>
        private bool? _symbols;

        private bool _swapAxes;

        private ClippingMode _clippingMode;

        private ShowNulls _showNulls;

        private ShowNulls _showNaNs;

        private LineAspect _lineAspect;

        /// <summary>
        /// Holds whatever list reference the offset validator returns; this class makes no copy, so
        /// later changes to that list by a caller show through here.
        /// </summary>
        private List<ValueOption> _offset;

        private double? _innerRadius;

        /// <summary>
        /// Non-nullable, so unlike innerRadius it always has a value; the constructor seeds it from
        /// EmbeddedArrays rather than through the sweep setter.
        /// </summary>
        private double _sweep;

        private double _startAngle;

        private List<IRule> _rules;

        private IMarkerStyle _style;

        private IMarkerStyle _altStyle;

        private TextStyleOption _textStyle;

        private IMarkerStyle _hoverStyle;

        private List<DataLabelModel> _text;

        private List<TooltipOption> _tooltip;

        private IAnimation _loadAnimation;

        private IAnimation _updateAnimation;

        private IAnimationScaled _hoverAnimation;

        private List<IStyled> _overlays;

        private TextPlotConfigOption _textConfig;

        private SelectionStyleOption _selectedStyle;

        private SelectionStyleOption _unselectedStyle;

        private TextStyleOption _selectedTextStyle;

        private TextStyleOption _unselectedTextStyle;

        private HAlign? _hAlign;

        private VAlign? _vAlign;

        private List<PaletteColor> _palette;

        private List<AcjOptions> _shapes;

        private List<SeriesStyleOption> _seriesStyles;

        private PlotBarOption _bar;

        private GradientFillDirection? _gradientFillDirection;

        private List<IPlugin> _plugins;

        private List<ITracker> _trackers;

        private IChartItem _zoom;

        private double? _space;
        /// <summary>
        /// Two enum converters are declared, both given the AxisMode type; the setter itself
        /// applies no validation, so any AxisMode value is stored as given.
        /// </summary>
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(AxisMode) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(AxisMode) })]
        public AxisMode axisMode
        {
            get
            {
                return _axisMode;
            }
            set
            {
                // The store happens only on a change, and storing is the setter's only effect, so
                // the outcome matches a plain assignment.
                if (_axisMode != value)
                {
                    _axisMode = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(BoolConverter), new object[] { true })]
        public bool? symbols
        {
            get
            {
                return _symbols;
            }
            set
            {
                // Copies are taken so the comparison below works on the current and incoming
                // values side by side.
                bool? left = _symbols;
                bool? right = value;
                // Equal only when both have the same HasValue and the same underlying value; for
                // example, null against false gives GetValueOrDefault false on both sides but
                // HasValue false versus true, so flag is false and false is stored.
                bool flag = left.GetValueOrDefault() == right.GetValueOrDefault() && left.HasValue == right.HasValue;
                if (!flag)
                {
                    _symbols = value;
                }
            }
        }

        [ConverterAttribute(typeof(BoolConverter), new object[] { true })]
        public bool swapAxes
        {
            get
            {
                return _swapAxes;
            }
            set
            {
                if (_swapAxes != value)
                {
                    _swapAxes = value;
                }
            }
        }

        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(ClippingMode) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(ClippingMode) })]
        public ClippingMode clippingMode
        {
            get
            {
                return _clippingMode;
            }
            set
            {
                if (_clippingMode != value)
                {
                    _clippingMode = value;
                }
            }
        }

        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(ShowNulls) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(ShowNulls) })]
        public ShowNulls showNulls
        {
            get
            {
                return _showNulls;
            }
            set
            {
                if (_showNulls != value)
                {
                    _showNulls = value;
                }
            }
        }

        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(ShowNulls) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(ShowNulls) })]
        public ShowNulls showNaNs
        {
            get
            {
                return _showNaNs;
            }
            set
            {
                if (_showNaNs != value)
                {
                    _showNaNs = value;
                }
            }
        }

        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(LineAspect) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(LineAspect) })]
        public LineAspect lineAspect
        {
            get
            {
                return _lineAspect;
            }
            set
            {
                if (_lineAspect != value)
                {
                    _lineAspect = value;
                }
            }
        }

        /// <summary>
        /// Several converters are listed for one list property, each flagged false; the validator
        /// declared last is the one the setter below actually runs.
        /// </summary>
        [ConverterAttribute(typeof(LimitedChartItemConverter), new object[] { false })]
        [ConverterAttribute(typeof(PixelPercentageListConverter), new object[] { false })]
        [ConverterAttribute(typeof(ValueOptionWrapperConverter), new object[] { false })]
        [ConverterAttribute(typeof(ValueOptionListConverter), new object[] { false, false })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ValidatorAttribute(typeof(OffsetListValidator), new object[] { false })]
        public List<ValueOption> offset
        {
            get
            {
                return _offset;
            }
            set
            {
                // The value is replaced by the validator's result before the comparison, so the
                // field only ever holds validator output, and a value the validator changes is
                // compared in its changed form.
                value = new OffsetListValidator(EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 63536), this);
                if (_offset != value)
                {
                    _offset = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { false })]
        [ValidatorAttribute(typeof(MinimumDoubleValidator), new object[] { false })]
        public double? innerRadius
        {
            get
            {
                return _innerRadius;
            }
            set
            {
                // Validation comes first, then the same HasValue-plus-value comparison used for
                // the other nullable properties; null remains a valid distinct state.
                value = new MinimumDoubleValidator(EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 61758), this);
                double? left = _innerRadius;
                double? right = value;
                bool flag = left.GetValueOrDefault() == right.GetValueOrDefault() && left.HasValue == right.HasValue;
                if (!flag)
                {
                    _innerRadius = value;
                }
            }
        }

        /// <summary>
        /// The attribute declares bounds 0 and 360 and a true flag; the setter builds its
        /// DoubleValidator from EmbeddedArrays values and a flag rather than from these literal
        /// arguments.
        /// </summary>
        [ConverterAttribute(typeof(DoubleConverter), new object[] { false })]
        [ValidatorAttribute(typeof(DoubleValidator), new object[] { false, 0, 360, true })]
        public double sweep
        {
            get
            {
                return _sweep;
            }
            set
            {
                value = new DoubleValidator(EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetDouble(0), (double)EmbeddedArrays.GetInt(27), EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 57378), this);
                // Plain double inequality: a NaN returned by the validator compares unequal even
                // to a stored NaN, so it is always written.
                if (_sweep != value)
                {
                    _sweep = value;
                }
            }
        }

        /// <summary>
        /// No validator is declared or run, so any double, including negatives or values past a
        /// full turn, is stored as given.
        /// </summary>
        [ConverterAttribute(typeof(DoubleConverter), new object[] { false })]
        public double startAngle
        {
            get
            {
                return _startAngle;
            }
            set
            {
                if (_startAngle != value)
                {
                    _startAngle = value;
                }
            }
        }

        /// <summary>
        /// The two list converters receive the element name string "_RuleOption", which ties the
        /// list items to that option kind.
        /// </summary>
        [ConverterAttribute(typeof(NamedItemListConverter), new object[] { true, "_RuleOption" })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(ElementListConverter), new object[] { true, "_RuleOption" })]
        public List<IRule> rules
        {
            get
            {
                return _rules;
            }
            set
            {
                // List<T> does not overload !=, so this is a reference check: the same list with
                // edited contents counts as unchanged, while a different list with equal contents
                // is stored.
                if (_rules != value)
                {
                    _rules = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_DataPointStyleOption" })]
        public IMarkerStyle style
        {
            get
            {
                return _style;
            }
            set
            {
                if (_style != value)
                {
                    _style = value;
                }
            }
        }

        /// <summary>
        /// The TrackerTypeListValidator is built from two flags read from EmbeddedArrays, while its
        /// attribute shows a single false argument.
        /// </summary>
        [ConverterAttribute(typeof(NamedItemListConverter), new object[] { true, "_TrackerOption" })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(ElementListConverter), new object[] { true, "_TrackerOption" })]
        [ValidatorAttribute(typeof(TrackerTypeListValidator), new object[] { false })]
        public List<ITracker> trackers
        {
            get
            {
                return _trackers;
            }
            set
            {
                // As with the other validated lists, the stored reference is whatever the
                // validator returns, which may differ from the list passed in.
                value = new TrackerTypeListValidator(EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 60975), this);
                if (_trackers != value)
                {
                    _trackers = value;
                }
            }
        }

        /// <summary>
        /// Same converters as style, except that the ElementConverter here gets an extra true
        /// argument.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_DataPointStyleOption", true })]
        public IMarkerStyle altStyle
        {
            get
            {
                return _altStyle;
            }
            set
            {
                if (_altStyle != value)
                {
                    _altStyle = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_TextStyleOption" })]
        public TextStyleOption textStyle
        {
            get
            {
                return _textStyle;
            }
            set
            {
                if (_textStyle != value)
                {
                    _textStyle = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_DataPointStyleOption" })]
        public IMarkerStyle hoverStyle
        {
            get
            {
                return _hoverStyle;
            }
            set
            {
                if (_hoverStyle != value)
                {
                    _hoverStyle = value;
                }
            }
        }

        /// <summary>
        /// The attribute flags this validator true, and the setter matches by reading index 1 from
        /// EmbeddedArrays, unlike the index 0 used for the validators flagged false.
        /// </summary>
        [ConverterAttribute(typeof(NamedItemListConverter), new object[] { true, "_PlotConfigTextOption" })]
        [ConverterAttribute(typeof(ElementListConverter), new object[] { true, "_PlotConfigTextOption" })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ValidatorAttribute(typeof(TextListValidator), new object[] { true })]
        public List<DataLabelModel> text
        {
            get
            {
                return _text;
            }
            set
            {
                // The text list is validated before the reference comparison, the same order the
                // other validated list setters use.
                value = new TextListValidator(EmbeddedArrays.GetInt(1) != 0).validate(value, ResourceStrings.LookupString("", 63548), this);
                if (_text != value)
                {
                    _text = value;
                }
            }
        }

        [ConverterAttribute(typeof(NamedItemListConverter), new object[] { true, "_PlotConfigTooltipOption" })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(ElementListConverter), new object[] { true, "_PlotConfigTooltipOption" })]
        [ValidatorAttribute(typeof(TooltipListValidator), new object[] { true })]
        public List<TooltipOption> tooltip
        {
            get
            {
                return _tooltip;
            }
            set
            {
                // Mirrors the text setter: the flag from EmbeddedArrays index 1 matches the true
                // in the attribute above.
                value = new TooltipListValidator(EmbeddedArrays.GetInt(1) != 0).validate(value, ResourceStrings.LookupString("", 60231), this);
                if (_tooltip != value)
                {
                    _tooltip = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(AnimationConverter), new object[] { true })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { true, "_AnimationOption" })]
        public IAnimation loadAnimation
        {
            get
            {
                return _loadAnimation;
            }
            set
            {
                if (_loadAnimation != value)
                {
                    _loadAnimation = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(PrimaryConverter), new object[] { true })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { true, "_AnimationOption" })]
        public IAnimation updateAnimation
        {
            get
            {
                return _updateAnimation;
            }
            set
            {
                if (_updateAnimation != value)
                {
                    _updateAnimation = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(LabelConverter), new object[] { true })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { true, "_HoverAnimationOption" })]
        [ValidatorAttribute(typeof(DurationValidator), new object[] { false })]
        public IAnimationScaled hoverAnimation
        {
            get
            {
                return _hoverAnimation;
            }
            set
            {
                // A hover animation goes through DurationValidator before storing; loadAnimation
                // and updateAnimation have no validator, so only this one is checked here.
                value = new DurationValidator(EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 61331), this);
                if (_hoverAnimation != value)
                {
                    _hoverAnimation = value;
                }
            }
        }

        [ConverterAttribute(typeof(NamedItemListConverter), new object[] { true, "_OverlayOption" })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(ElementListConverter), new object[] { true, "_OverlayOption" })]
        public List<IStyled> overlays
        {
            get
            {
                return _overlays;
            }
            set
            {
                if (_overlays != value)
                {
                    _overlays = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_TextPlotConfigOption" })]
        public TextPlotConfigOption textConfig
        {
            get
            {
                return _textConfig;
            }
            set
            {
                if (_textConfig != value)
                {
                    _textConfig = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_SelectionStyleOption" })]
        public SelectionStyleOption selectedStyle
        {
            get
            {
                return _selectedStyle;
            }
            set
            {
                if (_selectedStyle != value)
                {
                    _selectedStyle = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_SelectionStyleOption" })]
        public SelectionStyleOption unselectedStyle
        {
            get
            {
                return _unselectedStyle;
            }
            set
            {
                if (_unselectedStyle != value)
                {
                    _unselectedStyle = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_TextStyleOption" })]
        public TextStyleOption selectedTextStyle
        {
            get
            {
                return _selectedTextStyle;
            }
            set
            {
                if (_selectedTextStyle != value)
                {
                    _selectedTextStyle = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_TextStyleOption" })]
        public TextStyleOption unselectedTextStyle
        {
            get
            {
                return _unselectedTextStyle;
            }
            set
            {
                if (_unselectedTextStyle != value)
                {
                    _unselectedTextStyle = value;
                }
            }
        }

        /// <summary>
        /// Nullable so that no alignment (the constructor default) is kept apart from every real
        /// HAlign value.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(HAlign) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(HAlign) })]
        public HAlign? hAlign
        {
            get
            {
                return _hAlign;
            }
            set
            {
                HAlign? left = _hAlign;
                HAlign? right = value;
                // Same equality rule as the other nullable setters: null and a set value never
                // count as equal, even when the set value is the enum's default.
                bool flag = left.GetValueOrDefault() == right.GetValueOrDefault() && left.HasValue == right.HasValue;
                if (!flag)
                {
                    _hAlign = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(VAlign) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(VAlign) })]
        public VAlign? vAlign
        {
            get
            {
                return _vAlign;
            }
            set
            {
                VAlign? left = _vAlign;
                VAlign? right = value;
                bool flag = left.GetValueOrDefault() == right.GetValueOrDefault() && left.HasValue == right.HasValue;
                if (!flag)
                {
                    _vAlign = value;
                }
            }
        }

        /// <summary>
        /// Six converters are declared for the palette, the most of any property here, followed by
        /// one ColorPaletteValidator.
        /// </summary>
        [ConverterAttribute(typeof(TypedItemConverter), new object[] { true })]
        [ConverterAttribute(typeof(PaletteItemWrapperConverter), new object[] { true })]
        [ConverterAttribute(typeof(PaletteItemListConverter), new object[] { true })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(PaletteConverter), new object[] { true })]
        [ConverterAttribute(typeof(PointListConverter), new object[] { true })]
        [ValidatorAttribute(typeof(ColorPaletteValidator), new object[] { false })]
        public List<PaletteColor> palette
        {
            get
            {
                return _palette;
            }
            set
            {
                // The palette list is replaced by the ColorPaletteValidator's result, so a null or
                // altered list from the validator is what gets stored.
                value = new ColorPaletteValidator(EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 62001), this);
                if (_palette != value)
                {
                    _palette = value;
                }
            }
        }

        [ConverterAttribute(typeof(SeriesListConverter), new object[] { true })]
        [ConverterAttribute(typeof(AcjWrapperConverter), new object[] { true })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ValidatorAttribute(typeof(DataSeriesListValidator), new object[] { false })]
        public List<AcjOptions> shapes
        {
            get
            {
                return _shapes;
            }
            set
            {
                // The shapes list passes through DataSeriesListValidator, which also receives this
                // instance as context.
                value = new DataSeriesListValidator(EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("", 61362), this);
                if (_shapes != value)
                {
                    _shapes = value;
                }
            }
        }

        [ConverterAttribute(typeof(NamedItemListConverter), new object[] { true, "_SeriesStyleOption" })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(ElementListConverter), new object[] { true, "_SeriesStyleOption" })]
        public List<SeriesStyleOption> seriesStyles
        {
            get
            {
                return _seriesStyles;
            }
            set
            {
                if (_seriesStyles != value)
                {
                    _seriesStyles = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_PlotBarOption" })]
        public PlotBarOption bar
        {
            get
            {
                return _bar;
            }
            set
            {
                if (_bar != value)
                {
                    _bar = value;
                }
            }
        }

        /// <summary>
        /// A nullable enum with no validator; null is the default and is stored like any other
        /// value.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(GradientFillDirection) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(GradientFillDirection) })]
        public GradientFillDirection? gradientFillDirection
        {
            get
            {
                return _gradientFillDirection;
            }
            set
            {
                GradientFillDirection? left = _gradientFillDirection;
                GradientFillDirection? right = value;
                bool flag = left.GetValueOrDefault() == right.GetValueOrDefault() && left.HasValue == right.HasValue;
                if (!flag)
                {
                    _gradientFillDirection = value;
                }
            }
        }

        [ConverterAttribute(typeof(NamedItemListConverter), new object[] { true, "_ConfigPluginOption" })]
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(ElementListConverter), new object[] { true, "_ConfigPluginOption" })]
        public List<IPlugin> plugins
        {
            get
            {
                return _plugins;
            }
            set
            {
                if (_plugins != value)
                {
                    _plugins = value;
                }
            }
        }

        /// <summary>
        /// Held as an IChartItem; the ElementConverter names "_ZoomConfigOption" as its element
        /// kind.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_ZoomConfigOption" })]
        public IChartItem zoom
        {
            get
            {
                return _zoom;
            }
            set
            {
                if (_zoom != value)
                {
                    _zoom = value;
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { false })]
        public double? space
        {
            get
            {
                return _space;
            }
            set
            {
                double? left = _space;
                double? right = value;
                // Same nullable comparison as innerRadius, but with no validator, so any double or
                // null is accepted.
                bool flag = left.GetValueOrDefault() == right.GetValueOrDefault() && left.HasValue == right.HasValue;
                if (!flag)
                {
                    _space = value;
                }
            }
        }

        /// <summary>
        /// Passes null to the base constructor instead of option and only forwards strictMode, so
        /// the JSON is applied once here, after the defaults below are in place.
        /// </summary>
        public PlotConfig4(JsonElement? option = null, bool? strictMode = null) : base(null, strictMode)
        {
            // Defaults are written straight to the fields, bypassing the setters, so none of them
            // runs through a validator.
            _axisMode = (AxisMode)EmbeddedArrays.GetInt(0);
            _symbols = null;
            _swapAxes = (EmbeddedArrays.GetInt(0) != 0);
            _clippingMode = (ClippingMode)EmbeddedArrays.GetInt(0);
            // showNulls and showNaNs start from the same EmbeddedArrays index, so both begin with
            // the same ShowNulls value.
            _showNulls = (ShowNulls)EmbeddedArrays.GetInt(2);
            _showNaNs = (ShowNulls)EmbeddedArrays.GetInt(2);
            _lineAspect = (LineAspect)EmbeddedArrays.GetInt(0);
            _offset = null;
            _innerRadius = null;
            // The sweep default is read with GetDouble and not checked against the sweep
            // validator, because the field is set directly.
            _sweep = EmbeddedArrays.GetDouble(18);
            _startAngle = EmbeddedArrays.GetDouble(0);
            _rules = null;
            _style = null;
            _altStyle = null;
            _textStyle = null;
            _hoverStyle = null;
            _text = null;
            _tooltip = null;
            _loadAnimation = null;
            _updateAnimation = null;
            _hoverAnimation = null;
            _overlays = null;
            _textConfig = null;
            _selectedStyle = null;
            _unselectedStyle = null;
            _selectedTextStyle = null;
            _unselectedTextStyle = null;
            _hAlign = null;
            _vAlign = null;
            _palette = null;
            _shapes = null;
            _seriesStyles = null;
            _bar = null;
            _gradientFillDirection = null;
            _plugins = null;
            _trackers = null;
            _zoom = null;
            _space = null;
            // The option is applied only after every field has its default; reversing the order
            // would let these defaults overwrite the supplied values.
            if (option.HasValue)
            {
                JsonHelper.ApplyStrictOptions<PlotConfig4>(this, option, strictMode);
            }
        }

        /// <summary>
        /// Looks up a fixed interface name from ResourceStrings and compares it with intf using
        /// string ==, so the match is exact and case-sensitive.
        /// </summary>
        public virtual IInterfaceQueryable queryInterface(string intf)
        {
            if (intf == ResourceStrings.LookupString("", 62838))
            {
                return this;
            }
            // Any other name, including null unless the lookup itself yields null, gives null.
            return null;
        }
    }
}
