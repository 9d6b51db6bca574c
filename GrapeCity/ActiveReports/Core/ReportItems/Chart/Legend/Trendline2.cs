/*
 * Defines four chart option classes: a trendline, a data label placement, a callout annotation and
 * a label shape. Each keeps private backing fields behind lowercase public properties, whose
 * Converter and Validator attributes describe how incoming values are converted and checked. Each
 * constructor sets the defaults first and then, only when a JsonElement is supplied, applies it
 * through JsonHelper.ApplyStrictOptions, so values from JSON replace those defaults. DataLabel2,
 * Annotation and LabelShape also offer a clone method that builds a fresh instance and copies the
 * fields straight across. DataLabel2's shape field holds an IDataLabelShape, which LabelShape
 * implements, and that field is deep-copied through ShapeOptionCloner.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Trendline option that adds forecast, order and period settings to Trendline. Its type string
    /// is fixed when the object is built.
    /// </summary>
    internal class Trendline2 : Trendline, IPolynomialTrend, IChartData, IStyled, IChartOption
    {
        /// <summary>
        /// Backing field for order. The constructor sets it to 1, and any later value comes back
        /// from IntRangeValidator.
        /// </summary>
        private int _order;
        private int? _period;
        /// <summary>
        /// Nested forecast settings. Null by default and shared by reference, because this class
        /// has no clone method to copy it.
        /// </summary>
        private ForecastOption _forecast;

        /// <summary>
        /// The setter is empty, so assigning type, including from JSON, has no effect. The getter
        /// returns typeValue, which the constructor sets.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public override string type { get => typeValue; set { } }

        /// <summary>
        /// The ElementConverter arguments include the name "_TrendlineForecastOption", which is the
        /// only type information given for converting this nested object.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_TrendlineForecastOption" })]
        public ForecastOption forecast { get => _forecast; set { if (_forecast != value) { _forecast = value; } } }

        [Converter(typeof(IntConverter), new object[] { true })]
        [Validator(typeof(IntRangeValidator), new object[] { false, null, 1, 6, true })]
        public int order {
            get => _order;
            set {
                // The stored value is whatever IntRangeValidator returns, built with the same
                // arguments as the Validator attribute above. It may differ from the assigned
                // value, so read order back rather than assuming the assignment stuck.
                value = new IntRangeValidator(false, null, 1, 6, true).validate(value, nameof(order), this);
                if (_order != value) {
                    _order = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(IntConverter), new object[] { true })]
        [Validator(typeof(NullableIntRangeValidator), new object[] { true })]
        public int? period {
            get => _period;
            set {
                // Here the validator gets more arguments than the attribute lists (true, then
                // nulls and false). A change to one should be matched in the other so that
                // attribute-driven and direct assignment check values the same way.
                value = new NullableIntRangeValidator(true, null, null, null, false).validate(value, nameof(period), this);
                if (_period != value) {
                    _period = value;
                }
            }
        }

        /// <summary>
        /// The JSON element is withheld from the base constructor on purpose. The base call runs
        /// before this body, so any value it set from the element would be overwritten by the
        /// defaults assigned below.
        /// </summary>
        public Trendline2(JsonElement? jsonElement = null, bool? strictMode = null) : base(default(JsonElement?), strictMode)
        {
            // Fixes the type string from a resource lookup. The empty type setter means this is
            // the only place where it is set.
            typeValue = ResourceStrings.LookupString("", 57973);
            _order = 1;
            _period = null;
            _forecast = null;
            // JSON is applied last, so properties it contains override the defaults above and pass
            // through the property setters and their validators.
            if (jsonElement.HasValue) {
                JsonHelper.ApplyStrictOptions<Trendline2>(this, jsonElement, strictMode);
            }
        }
    }

    /// <summary>
    /// Data label placement option. It combines offset, shape, angle, position, per-axis placement
    /// and connecting-line settings on top of the ChartItemOptions base.
    /// </summary>
    internal class DataLabel2 : ChartItemOptions, IDataLabelPlacement, ILabelTemplate, IChartOption, ICloneable<IDataLabelPlacement>
    {
        private string _offset;
        private IDataLabelShape _shape;
        private DataLabelAxisPlacement _yPlacement;
        private DataLabelAxisPlacement _xPlacement;
        private GCESPosition _position;
        private DataLabelAngleType _angle;
        private ConnectingLineType _connectingLineType;
        private StyleOption _connectingLineStyle;

        [Converter(typeof(EnumConverter2), new object[] { true, typeof(ConnectingLineType) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(ConnectingLineType) })]
        public ConnectingLineType connectingLineType {
            get => _connectingLineType;
            set {
                if (_connectingLineType != value) {
                    _connectingLineType = value;
                }
            }
        }

        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataLabelAngleType) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataLabelAngleType) })]
        public DataLabelAngleType angle {
            get => _angle;
            set {
                if (_angle != value) {
                    _angle = value;
                }
            }
        }

        [Converter(typeof(EnumConverter2), new object[] { true, typeof(GCESPosition) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(GCESPosition) })]
        public GCESPosition position {
            get => _position;
            set {
                if (_position != value) {
                    _position = value;
                }
            }
        }

        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataLabelAxisPlacement) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataLabelAxisPlacement) })]
        public DataLabelAxisPlacement xPlacement {
            get => _xPlacement;
            set {
                if (_xPlacement != value) {
                    _xPlacement = value;
                }
            }
        }

        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataLabelAxisPlacement) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataLabelAxisPlacement) })]
        public DataLabelAxisPlacement yPlacement {
            get => _yPlacement;
            set {
                if (_yPlacement != value) {
                    _yPlacement = value;
                }
            }
        }

        /// <summary>
        /// The shape is an IDataLabelShape, such as a LabelShape. clone deep-copies it instead of
        /// sharing it.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_GCESShapeOption" })]
        public IDataLabelShape shape {
            get => _shape;
            set {
                if (_shape != value) {
                    _shape = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        [Validator(typeof(StringValidator), new object[] { false })]
        public string offset {
            get => _offset;
            set {
                // The validated string is stored, and a null value is kept when the validator
                // returns null.
                value = new StringValidator(false).validate(value, nameof(offset), this);
                if (_offset != value) {
                    _offset = value;
                }
            }
        }

        /// <summary>
        /// Three converters are listed for this style, so a value may reach it through object,
        /// stroke-style or the AchConverter conversion.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StrokeStyleConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption connectingLineStyle {
            get => _connectingLineStyle;
            set {
                if (_connectingLineStyle != value) {
                    _connectingLineStyle = value;
                }
            }
        }

        /// <summary>
        /// As with Trendline2, the JSON is kept from the base call and applied after the defaults,
        /// so JSON values win.
        /// </summary>
        public DataLabel2(JsonElement? jsonElement = null, bool? strictMode = null) : base(default(JsonElement?), strictMode)
        {
            _offset = null;
            _shape = null;
            // Angle defaults to the enum member with underlying value 1. Both axis placements
            // default to value 2, while position and connectingLineType use the enum's zero value.
            _angle = (DataLabelAngleType)1;
            _position = default(GCESPosition);
            _xPlacement = (DataLabelAxisPlacement)2;
            _yPlacement = (DataLabelAxisPlacement)2;
            _connectingLineType = default(ConnectingLineType);
            _connectingLineStyle = null;
            if (jsonElement.HasValue) {
                JsonHelper.ApplyStrictOptions<DataLabel2>(this, jsonElement, strictMode);
            }
        }

        /// <summary>
        /// Builds a copy that has the same strict mode and no JSON, then writes the private fields
        /// directly. The copied values therefore skip the property setters and their validators,
        /// and arrive exactly as stored in the source.
        /// </summary>
        public IDataLabelPlacement clone() {
            var copy = new DataLabel2(default(JsonElement?), _strictMode);
            // Inherited ChartItemOptions state is copied first. The option() payload is then set
            // separately, before the fields declared in this class.
            CopyChartOptionsTo(copy);
            copy._setOption(option());
            copy._offset = _offset;
            copy._position = _position;
            copy._xPlacement = _xPlacement;
            copy._yPlacement = _yPlacement;
            copy._angle = _angle;
            // Style and shape are deep-cloned through the shared cloner helpers, so changing them
            // on the copy leaves the original alone. A null value stays null. Enums and the
            // immutable string are copied by assignment.
            copy._connectingLineStyle = _connectingLineStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(_connectingLineStyle);
            copy._shape = _shape == null ? null : ShapeOptionCloner._gcesShapeOptionCloneMarker._cloneOf(_shape);
            copy._connectingLineType = _connectingLineType;
            return copy;
        }
    }

    /// <summary>
    /// Callout annotation option. Unlike DataLabel2 its shape is a nullable DataLabelShapeType enum
    /// rather than a shape object, and it adds placement, a relative angle and an absolute angle.
    /// </summary>
    internal class Annotation : ChartItemOptions, IDataLabelCallout, ILabelTemplate, IChartOption, ICloneable<IDataLabelCallout>
    {
        private string _offset;
        private Placement _placement;
        /// <summary>
        /// Null means no shape type was given, which is a separate state from any enum member. Both
        /// angle fields also start as null.
        /// </summary>
        private DataLabelShapeType? _shape;
        private double? _relativeAngle;
        private double? _angle;
        private AnnotationPosition _position;
        private StyleOption _connectingLineStyle;

        /// <summary>
        /// Unlike DataLabel2.offset, the converters here take false as their first argument, so the
        /// two offset properties are not configured the same way.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(StringConverter), new object[] { false })]
        [Validator(typeof(StringValidator), new object[] { false })]
        public string offset {
            get => _offset;
            set {
                value = new StringValidator(false).validate(value, nameof(offset), this);
                if (_offset != value) {
                    _offset = value;
                }
            }
        }

        [Converter(typeof(EnumConverter2), new object[] { true, typeof(AnnotationPosition) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(AnnotationPosition) })]
        public AnnotationPosition position {
            get => _position;
            set {
                if (_position != value) {
                    _position = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        public double? relativeAngle {
            get => _relativeAngle;
            set {
                if (_relativeAngle != value) {
                    _relativeAngle = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        public double? angle {
            get => _angle;
            set {
                if (_angle != value) {
                    _angle = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataLabelShapeType) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataLabelShapeType) })]
        public DataLabelShapeType? shape {
            get => _shape;
            set {
                if (_shape != value) {
                    _shape = value;
                }
            }
        }

        [Converter(typeof(EnumConverter2), new object[] { true, typeof(Placement) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(Placement) })]
        public Placement placement {
            get => _placement;
            set {
                if (_placement != value) {
                    _placement = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StrokeStyleConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption connectingLineStyle {
            get => _connectingLineStyle;
            set {
                if (_connectingLineStyle != value) {
                    _connectingLineStyle = value;
                }
            }
        }

        public Annotation(JsonElement? jsonElement = null, bool? strictMode = null) : base(default(JsonElement?), strictMode)
        {
            _offset = null;
            _placement = default(Placement);
            // Position defaults to the enum member with underlying value 2. Placement uses the
            // enum's zero value.
            _position = (AnnotationPosition)2;
            _angle = null;
            _shape = null;
            _relativeAngle = null;
            _connectingLineStyle = null;
            if (jsonElement.HasValue) {
                JsonHelper.ApplyStrictOptions<Annotation>(this, jsonElement, strictMode);
            }
        }

        /// <summary>
        /// Copies work the same way as in DataLabel2.clone. The fields are written directly, and
        /// only the connecting line style is deep-cloned.
        /// </summary>
        public IDataLabelCallout clone() {
            var copy = new Annotation(default(JsonElement?), _strictMode);
            CopyChartOptionsTo(copy);
            copy._setOption(option());
            copy._offset = _offset;
            copy._placement = _placement;
            // The shape is a nullable enum, so plain assignment copies it. No cloner is needed,
            // unlike the shape object in DataLabel2.
            copy._shape = _shape;
            copy._relativeAngle = _relativeAngle;
            copy._angle = _angle;
            copy._position = _position;
            copy._connectingLineStyle = _connectingLineStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(_connectingLineStyle);
            return copy;
        }
    }

    /// <summary>
    /// Label shape option holding the content string and two lists of doubles, labelCenter and
    /// shapeScale. It derives from OptionBase, not ChartItemOptions, so it has no chart item state
    /// to copy when cloned.
    /// </summary>
    internal class LabelShape : OptionBase, IDataLabelShape, IChartOption, ICloneable<IDataLabelShape>
    {
        private string _content;
        private List<double> _shapeScale;
        private List<double> _labelCenter;

        /// <summary>
        /// The attributes pair a defaulting converter (0.5) with a list validator that takes 2 and
        /// 0.5 as arguments. The setter stores the validator's returned list, which may be a
        /// different instance from the one assigned.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DefaultedDoubleListConverter), new object[] { true, 0.5 })]
        [Validator(typeof(DoubleListValidator), new object[] { true, 2, null, null, false, 0.5 })]
        public List<double> labelCenter {
            get => _labelCenter;
            set {
                value = new DoubleListValidator(true, 2, null, null, false, 0.5, false, false).validate(value, nameof(labelCenter), this);
                if (_labelCenter != value) {
                    _labelCenter = value;
                }
            }
        }

        /// <summary>
        /// These arguments differ from labelCenter's: the defaulting value is 1, and 0 and true are
        /// passed in the slots where labelCenter passes null and false. The two lists therefore get
        /// different checks even though their setters look alike.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DefaultedDoubleListConverter), new object[] { true, 1 })]
        [Validator(typeof(DoubleListValidator), new object[] { true, 2, 0, null, false, 1, true })]
        public List<double> shapeScale {
            get => _shapeScale;
            set {
                value = new DoubleListValidator(true, 2, 0.0, null, false, 1.0, true, false).validate(value, nameof(shapeScale), this);
                if (_shapeScale != value) {
                    _shapeScale = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(StringConverter), new object[] { false })]
        [Validator(typeof(DefaultLabelValidator), new object[] { false, false })]
        public string content {
            get => _content;
            set {
                // Content goes through DefaultLabelValidator, and whatever it returns is stored,
                // including null.
                value = new DefaultLabelValidator(false, false).validate(value, nameof(content), this);
                if (_content != value) {
                    _content = value;
                }
            }
        }

        /// <summary>
        /// All three fields start as null. The list defaults named in the converters come into play
        /// only through conversion, not through this constructor.
        /// </summary>
        public LabelShape(JsonElement? jsonElement = null, bool? strictMode = null) : base(default(JsonElement?), strictMode)
        {
            _content = null;
            _labelCenter = null;
            _shapeScale = null;
            if (jsonElement.HasValue) {
                JsonHelper.ApplyStrictOptions<LabelShape>(this, jsonElement, strictMode);
            }
        }

        /// <summary>
        /// Builds a copy with the same strict mode and the same option() payload, then copies the
        /// fields directly, so the validators do not run again.
        /// </summary>
        public IDataLabelShape clone() {
            var copy = new LabelShape(default(JsonElement?), _strictMode);
            copy._setOption(option());
            copy._content = _content;
            // Each list is rebuilt item by item into a new List, so the copy and the original
            // never share a list instance. A null list stays null instead of becoming empty.
            List<double> labelCenterCopy = null;
            if (_labelCenter != null) {
                labelCenterCopy = new List<double>();
                foreach (var item in _labelCenter) {
                    // Append receives a one-element array for each item, which adds the items one
                    // at a time and keeps their order. For example, [0.5, 0.25] is copied as a new
                    // list [0.5, 0.25].
                    ArrayExtensions.Append(labelCenterCopy, new double[] { item });
                }
            }
            copy._labelCenter = labelCenterCopy;
            List<double> shapeScaleCopy = null;
            if (_shapeScale != null) {
                shapeScaleCopy = new List<double>();
                foreach (var item in _shapeScale) {
                    ArrayExtensions.Append(shapeScaleCopy, new double[] { item });
                }
            }
            copy._shapeScale = shapeScaleCopy;
            return copy;
        }
    }
}
