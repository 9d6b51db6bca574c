/*
 * Holds the style settings of one chart data point as shown in a legend: fill and stroke colours,
 * opacities, stroke width and dash pattern, symbol shape and size, corner radius, and four nested
 * style objects. The public properties validate numeric and dash values, skip the write when the
 * value is unchanged, and otherwise raise a change notification. The matching _get/_set methods
 * read and write the same fields directly, with no validation and no notification. Every
 * notification goes through the overridden _onPropertyChanged, which sets a dirty flag; _isChanged
 * combines that flag with the flags of the nested background, symbol, quadrangle and line styles.
 * QuadrangleStyleBuilder follows the same pattern for four border styles, and ObservableOption
 * carries an optional JSON element.
 */
using System;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal partial class DataPointStyleBuilder : ObservableOption, IMarkerStyle, StyleOption, IChartOption, IShapeStyle, IStrokeStyle
    {
        /// <summary>
        /// The nullable numeric fields stay null until set. In the setters null and a number
        /// compare as different, so moving from unset to any value always notifies.
        /// </summary>
        private double? _fillOpacity;
        private double? _strokeOpacity;
        private IColorOption _fill;
        private IColorOption _stroke;
        private double? _strokeWidth;
        private string _strokeDasharray;
        /// <summary>
        /// The nested style fields have the concrete builder types, although their properties
        /// accept the interfaces. The _set methods convert each incoming value before storing it.
        /// </summary>
        private ShapeStyleOption _backgroundStyle;
        private ShapeStyleOption _symbolStyle;
        private string _symbolShape;
        private double? _symbolSize;
        private IBorderRadius _borderRadius;
        private QuadrangleStyleBuilder _quadrangleStyle;
        private ShapeStyleOption _lineStyle;
        /// <summary>
        /// The dirty flag is set by every notified property change. Nothing in this class clears it
        /// once it is set.
        /// </summary>
        private bool _changed;
        /// <summary>
        /// Creates a builder from a null source. _buildEmptyQuadrangleStyleOption passes null the
        /// same way.
        /// </summary>
        public static DataPointStyleBuilder _buildEmptyDataPointStyleOption()
        {
            return new DataPointStyleBuilder(null);
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { false, 0, 1, true })]
        public double? fillOpacity
        {
            get
            {
                return _fillOpacity;
            }
            set
            {
                // The validator is built with the same arguments as the Validator attribute above,
                // with bounds 0 and 1. Its return value replaces value, so the comparison and the
                // stored field both use the validated result. The same resource string serves as
                // the property name for validation and for the notification.
                value = new NullableDoubleValidator(false, 0.0, 1.0, true, false, false, false).validate(value, ResourceStrings.LookupString("", 57988), this);
                // This compares double? values. Setting 0.5 when 0.5 is stored skips both the
                // write and the notification, while going from null to 0.5 takes the branch.
                if (_fillOpacity != value)
                {
                    _fillOpacity = value;
                    _onPropertyChanged(ResourceStrings.LookupString("", 57988));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { false, 0, 1, true })]
        public double? strokeOpacity
        {
            get
            {
                return _strokeOpacity;
            }
            set
            {
                // Uses the same validation as fillOpacity, with bounds 0 and 1.
                value = new NullableDoubleValidator(false, 0.0, 1.0, true, false, false, false).validate(value, ResourceStrings.LookupString("", 57813), this);
                if (_strokeOpacity != value)
                {
                    _strokeOpacity = value;
                    _onPropertyChanged(ResourceStrings.LookupString("", 57813));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(CssColorConverter), new object[] { true })]
        [Converter(typeof(ColorOptionConverter), new object[] { true })]
        public IColorOption Fill
        {
            get
            {
                return _fill;
            }
            set
            {
                // IColorOption is an interface, so != compares references. A different object
                // carrying the same colour still counts as a change and notifies.
                if (_fill != value)
                {
                    _fill = value;
                    _onPropertyChanged(ResourceStrings.LookupString("", 57516));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption backgroundStyle
        {
            get
            {
                return _backgroundStyle;
            }
            set
            {
                // Compares the stored ShapeStyleOption with the incoming reference.
                // _setBackgroundStyle wraps a value that is not a ShapeStyleOption in a new
                // object, so the stored reference then differs from the one passed, and assigning
                // that same object again passes this check again.
                if (_backgroundStyle != value)
                {
                    // The value goes through _setBackgroundStyle so that null becomes an empty
                    // style rather than being stored. This keeps the nested call in _isChanged
                    // usable.
                    _setBackgroundStyle(value);
                    _onPropertyChanged(ResourceStrings.LookupString("", 57392));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(CssColorConverter), new object[] { true })]
        [Converter(typeof(ColorOptionConverter), new object[] { true })]
        public IColorOption stroke
        {
            get
            {
                return _stroke;
            }
            set
            {
                if (_stroke != value)
                {
                    _stroke = value;
                    _onPropertyChanged(ResourceStrings.LookupString("", 61254));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { false, 0, null, true })]
        public double? strokeWidth
        {
            get
            {
                return _strokeWidth;
            }
            set
            {
                // The lower bound is 0 and there is no upper bound (null), unlike the opacity
                // properties.
                value = new NullableDoubleValidator(false, 0.0, null, true, false, false, false).validate(value, ResourceStrings.LookupString("", 61163), this);
                if (_strokeWidth != value)
                {
                    _strokeWidth = value;
                    _onPropertyChanged(ResourceStrings.LookupString("", 61163));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        [Validator(typeof(DashArrayValidator), new object[] { false })]
        public string strokeDasharray
        {
            get
            {
                return _strokeDasharray;
            }
            set
            {
                // The dash pattern string passes through DashArrayValidator, and its result is
                // what gets compared and stored.
                value = new DashArrayValidator(false).validate(value, ResourceStrings.LookupString("", 59262), this);
                if (_strokeDasharray != value)
                {
                    _strokeDasharray = value;
                    _onPropertyChanged(ResourceStrings.LookupString("", 59262));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption symbolStyle
        {
            get
            {
                return _symbolStyle;
            }
            set
            {
                if (_symbolStyle != value)
                {
                    _setSymbolStyle(value);
                    _onPropertyChanged(ResourceStrings.LookupString("", 60109));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string symbolShape
        {
            get
            {
                return _symbolShape;
            }
            set
            {
                // symbolShape has no validator, so any string, including null, is stored as given.
                if (_symbolShape != value)
                {
                    _symbolShape = value;
                    _onPropertyChanged(ResourceStrings.LookupString("", 63151));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { false, 0, null, true })]
        public double? symbolSize
        {
            get
            {
                return _symbolSize;
            }
            set
            {
                // Uses the same bounds as strokeWidth: a lower bound of 0 and no upper bound.
                value = new NullableDoubleValidator(false, 0.0, null, true, false, false, false).validate(value, ResourceStrings.LookupString("", 60068), this);
                if (_symbolSize != value)
                {
                    _symbolSize = value;
                    _onPropertyChanged(ResourceStrings.LookupString("", 60068));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(BorderRadiusConverter), new object[] { false })]
        [Converter(typeof(RadiusConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_BorderRadiusOption" })]
        public IBorderRadius borderRadius
        {
            get
            {
                return _borderRadius;
            }
            set
            {
                // A null current value always takes the branch, so assigning null while the field
                // is already null still raises a change.
                if (_borderRadius == null || _borderRadius != value)
                {
                    _borderRadius = value;
                    _onPropertyChanged(ResourceStrings.LookupString("", 58788));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementConverter), new object[] { true, "_QuadrangleStyleOption" })]
        public QuadrangleStyleOption quadrangleStyle
        {
            get
            {
                return _quadrangleStyle;
            }
            set
            {
                // Uses the same reference comparison as backgroundStyle. _setQuadrangleStyle
                // copies a value that is not a QuadrangleStyleBuilder into a new builder, so the
                // stored reference can differ from the one passed.
                if (_quadrangleStyle != value)
                {
                    _setQuadrangleStyle(value);
                    _onPropertyChanged(ResourceStrings.LookupString("", 57650));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption lineStyle
        {
            get
            {
                return _lineStyle;
            }
            set
            {
                if (_lineStyle != value)
                {
                    _setLineStyle(value);
                    _onPropertyChanged(ResourceStrings.LookupString("", 58684));
                }
            }
        }
        /// <summary>
        /// The _get/_set pairs below touch the fields directly. They do no validation, no equality
        /// check and no notification, and they leave _changed as it is.
        /// </summary>
        public double? _getFillOpacity()
        {
            return _fillOpacity;
        }
        /// <summary>
        /// This bypasses the validator, so the 0 to 1 range applies only to values written through
        /// fillOpacity.
        /// </summary>
        public void _setFillOpacity(double? value)
        {
            _fillOpacity = value;
        }
        public double? _getStrokeOpacity()
        {
            return _strokeOpacity;
        }
        public void _setStrokeOpacity(double? value)
        {
            _strokeOpacity = value;
        }
        public IColorOption _getFill()
        {
            return _fill;
        }
        public void _setFill(IColorOption value)
        {
            _fill = value;
        }
        public StyleOption _getBackgroundStyle()
        {
            return _backgroundStyle;
        }
        public void _setBackgroundStyle(StyleOption value)
        {
            // For example, null yields ShapeStyleOption._buildEmptyStyleOption(); a
            // ShapeStyleOption is kept as the same reference; and any other StyleOption is passed
            // to new ShapeStyleOption(value), giving a new object.
            _backgroundStyle = value == null ? ShapeStyleOption._buildEmptyStyleOption() : value is ShapeStyleOption ? value as ShapeStyleOption : new ShapeStyleOption(value);
        }
        public IColorOption _getStroke()
        {
            return _stroke;
        }
        public void _setStroke(IColorOption value)
        {
            _stroke = value;
        }
        public double? _getStrokeWidth()
        {
            return _strokeWidth;
        }
        public void _setStrokeWidth(double? value)
        {
            _strokeWidth = value;
        }
        public string _getStrokeDasharray()
        {
            return _strokeDasharray;
        }
        public void _setStrokeDasharray(string value)
        {
            _strokeDasharray = value;
        }
        public StyleOption _getSymbolStyle()
        {
            return _symbolStyle;
        }
        public void _setSymbolStyle(StyleOption value)
        {
            // Applies the same null-to-empty and wrapping rule as _setBackgroundStyle.
            _symbolStyle = value == null ? ShapeStyleOption._buildEmptyStyleOption() : value is ShapeStyleOption ? value as ShapeStyleOption : new ShapeStyleOption(value);
        }
        public string _getSymbolShape()
        {
            return _symbolShape;
        }
        public void _setSymbolShape(string value)
        {
            _symbolShape = value;
        }
        public double? _getSymbolSize()
        {
            return _symbolSize;
        }
        public void _setSymbolSize(double? value)
        {
            _symbolSize = value;
        }
        public IBorderRadius _getBorderRadius()
        {
            return _borderRadius;
        }
        public void _setBorderRadius(IBorderRadius value)
        {
            _borderRadius = value;
        }
        public QuadrangleStyleOption _getQuadrangleStyle()
        {
            return _quadrangleStyle;
        }
        public void _setQuadrangleStyle(QuadrangleStyleOption value)
        {
            // Null becomes an empty QuadrangleStyleBuilder, and an existing builder is kept by
            // reference. Any other QuadrangleStyleOption is copied through the
            // QuadrangleStyleBuilder constructor, which also normalises its four borders.
            _quadrangleStyle = value == null ? QuadrangleStyleBuilder._buildEmptyQuadrangleStyleOption() : value is QuadrangleStyleBuilder ? value as QuadrangleStyleBuilder : new QuadrangleStyleBuilder(value);
        }
        public StyleOption _getLineStyle()
        {
            return _lineStyle;
        }
        public void _setLineStyle(StyleOption value)
        {
            // Applies the same null-to-empty and wrapping rule as the other style setters.
            _lineStyle = value == null ? ShapeStyleOption._buildEmptyStyleOption() : value is ShapeStyleOption ? value as ShapeStyleOption : new ShapeStyleOption(value);
        }
        public override void _onPropertyChanged(string prop)
        {
            // The flag is set before the base call, so it is already true by the time
            // base._onPropertyChanged runs.
            _changed = true;
            base._onPropertyChanged(prop);
        }
        public bool _isChanged()
        {
            // Returns at the first true. It calls _isChanged on all four nested styles, so those
            // fields must be non-null; the _set methods ensure this for every value passed through
            // them. The quadrangle check also covers its four borders.
            return _changed || _backgroundStyle._isChanged() || _symbolStyle._isChanged() || _quadrangleStyle._isChanged() || _lineStyle._isChanged();
        }
    }
    /// <summary>
    /// Base for option objects: it stores an optional JsonElement given at construction and exposes
    /// it through both the __option property and option().
    /// </summary>
    internal class ObservableOption : ObservableObject, IChartOption
    {
        private JsonElement? _option;
        public JsonElement? __option
        {
            get { return _option; }
            set { _option = value; }
        }
        /// <summary>
        /// Returns the same value as the __option property.
        /// </summary>
        public JsonElement? option()
        {
            return __option;
        }
        /// <summary>
        /// The option defaults to null, so a type constructed without a source has no JSON element.
        /// </summary>
        public ObservableOption(JsonElement? option = null)
        {
            __option = option;
        }
    }
    /// <summary>
    /// Extends ShapeStyleOption with four border styles. Each border is normalised to a non-null
    /// ShapeStyleOption, and their dirty flags are folded into this builder's own.
    /// </summary>
    internal class QuadrangleStyleBuilder : ShapeStyleOption, QuadrangleStyleOption, StyleOption, IChartOption
    {
        private ShapeStyleOption _leftBorder;
        private ShapeStyleOption _topBorder;
        private ShapeStyleOption _rightBorder;
        private ShapeStyleOption _bottomBorder;
        public static QuadrangleStyleBuilder _buildEmptyQuadrangleStyleOption()
        {
            return new QuadrangleStyleBuilder(null);
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption leftBorder
        {
            get
            {
                return _leftBorder;
            }
            set
            {
                // Compares the incoming value by reference with the stored border. ToShapeStyle
                // may store a different object than the one passed, as it does for a value that is
                // not a ShapeStyleOption.
                if (_leftBorder != value)
                {
                    _leftBorder = ToShapeStyle(value);
                    _onPropertyChanged(ResourceStrings.LookupString("", 62419));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption topBorder
        {
            get
            {
                return _topBorder;
            }
            set
            {
                if (_topBorder != value)
                {
                    _topBorder = ToShapeStyle(value);
                    _onPropertyChanged(ResourceStrings.LookupString("", 62355));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption rightBorder
        {
            get
            {
                return _rightBorder;
            }
            set
            {
                if (_rightBorder != value)
                {
                    _rightBorder = ToShapeStyle(value);
                    _onPropertyChanged(ResourceStrings.LookupString("", 57910));
                }
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption bottomBorder
        {
            get
            {
                return _bottomBorder;
            }
            set
            {
                if (_bottomBorder != value)
                {
                    _bottomBorder = ToShapeStyle(value);
                    _onPropertyChanged(ResourceStrings.LookupString("", 63080));
                }
            }
        }
        /// <summary>
        /// Applies the same normalisation as DataPointStyleBuilder's _set methods: null becomes a
        /// new empty style, a ShapeStyleOption is kept unchanged, and anything else is wrapped in a
        /// new ShapeStyleOption.
        /// </summary>
        private ShapeStyleOption ToShapeStyle(StyleOption value)
        {
            return value == null ? ShapeStyleOption._buildEmptyStyleOption() : value is ShapeStyleOption ? value as ShapeStyleOption : new ShapeStyleOption(value);
        }
        /// <summary>
        /// The base constructor receives the source first. Each border is then copied from the
        /// source, or built empty when the source is null, so all four fields are non-null
        /// afterwards. The borders are assigned to fields directly, so these assignments raise no
        /// change notifications.
        /// </summary>
        public QuadrangleStyleBuilder(QuadrangleStyleOption source) : base(source)
        {
            _leftBorder = ToShapeStyle(source == null ? null : source.leftBorder);
            _topBorder = ToShapeStyle(source == null ? null : source.topBorder);
            _rightBorder = ToShapeStyle(source == null ? null : source.rightBorder);
            _bottomBorder = ToShapeStyle(source == null ? null : source.bottomBorder);
        }
        public override bool _isChanged()
        {
            // Returns true if the base shape style or any border reports a change. A change in one
            // border therefore also makes DataPointStyleBuilder._isChanged return true through its
            // quadrangle check.
            return base._isChanged() || _leftBorder._isChanged() || _topBorder._isChanged() || _rightBorder._isChanged() || _bottomBorder._isChanged();
        }
    }
}
