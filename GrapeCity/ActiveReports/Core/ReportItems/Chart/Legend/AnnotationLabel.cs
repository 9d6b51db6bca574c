/*
 * Holds the settings for an annotation label: shape, angles, placement, position, offset text and
 * the style of the connecting line. Each setting sits in a private field behind a property whose
 * converter and validator attributes describe how it is read. The constructor first sets every
 * field to its default and only then, when a JSON element is supplied, applies it through
 * JsonHelper.ApplyStrictOptions, so the JSON values land on top of the defaults. clone builds a
 * fresh instance with the same strict mode, copies each field, gives the copy its own connecting
 * line style, and then carries over the inherited chart options and the stored JSON element.
 */
using GrapeCity.DataVisualization.Options;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AnnotationLabel : ChartItemOptions, AnnotationOption, ILabelTemplate, IChartOption, ICloneable<AnnotationOption>
    {
        /// <summary>
        /// Nullable, so null means no shape was given; the constructor leaves it null.
        /// </summary>
        private DataLabelShapeType? _shape;
        private double? _relativeAngle;
        private double? _angle;
        private Placement _placement;
        private AnnotationPosition _position;
        private string _offset;
        /// <summary>
        /// Reference field: clone replaces it with a separate copy, so the clone and the source
        /// never share one StyleOption instance.
        /// </summary>
        private StyleOption _connectingLineStyle;
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataLabelShapeType) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataLabelShapeType) })]
        public DataLabelShapeType? shape
        {
            get => _shape;
            set
            {
                // Lifted equality on the nullable enum treats null == null as equal, so assigning
                // null over null stores nothing; otherwise the change is a plain store with no
                // further effect.
                if (_shape == value)
                    return;
                _shape = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        public double? relativeAngle
        {
            get => _relativeAngle;
            set
            {
                if (_relativeAngle == value)
                    return;
                _relativeAngle = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        public double? angle
        {
            get => _angle;
            set
            {
                if (_angle == value)
                    return;
                _angle = value;
            }
        }
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(Placement) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(Placement) })]
        public Placement placement
        {
            get => _placement;
            set
            {
                if (_placement == value)
                    return;
                _placement = value;
            }
        }
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(AnnotationPosition) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(AnnotationPosition) })]
        public AnnotationPosition position
        {
            get => _position;
            set
            {
                if (_position == value)
                    return;
                _position = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(StringConverter), new object[] { false })]
        [Validator(typeof(StringValidator), new object[] { false })]
        public string offset
        {
            get => _offset;
            set
            {
                // The value goes through StringValidator first, with Keys.Offset naming the
                // property, so the comparison and the store use the validator's result, not the
                // raw argument.
                value = new StringValidator(false).validate(value, Keys.Offset, this);
                if (_offset == value)
                    return;
                _offset = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StrokeStyleConverter), new object[] { true })]
        [Converter(typeof(AchConverter), new object[] { true })]
        public StyleOption connectingLineStyle
        {
            get => _connectingLineStyle;
            set
            {
                // Casting both sides to object forces a reference comparison, so a different
                // StyleOption instance with equal contents still replaces the current one.
                if ((object)_connectingLineStyle == (object)value)
                    return;
                _connectingLineStyle = value;
            }
        }
        /// <summary>
        /// The base gets no JSON element; anything applied there would be overwritten by the field
        /// assignments in this body, so the element is applied last, after every default is in
        /// place.
        /// </summary>
        public AnnotationLabel(JsonElement? option = null, bool? _strictMode = null)
            : base(default, _strictMode)
        {
            _shape = default;
            _relativeAngle = default;
            _angle = default;
            _placement = default;
            // The default position is the AnnotationPosition member with value 2, not the enum's
            // zero value that placement gets.
            _position = (AnnotationPosition)2;
            _offset = null;
            _connectingLineStyle = null;
            if (option != null)
            {
                // Runs only when an element is supplied; without one the instance keeps the
                // defaults set above.
                JsonHelper.ApplyStrictOptions<AnnotationLabel>(this, option, _strictMode);
            }
        }
        public AnnotationOption clone()
        {
            // Passing default for the element keeps the new instance from reading JSON. The
            // initializer writes the private fields directly, bypassing the setters, so the offset
            // validator does not run again on the copied value.
            AnnotationLabel tempVar = new AnnotationLabel(default, this._strictMode)
            {
                _shape = _shape,
                _position = _position,
                _relativeAngle = _relativeAngle,
                _placement = _placement,
                _offset = _offset,
                _angle = _angle,
                _connectingLineStyle = _connectingLineStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(_connectingLineStyle)
            };
            // The initializer covers only this class's own fields, so CopyChartOptionsTo is called
            // on the new instance, and _setOption gives it the same JSON element that option()
            // returns for the source.
            CopyChartOptionsTo(tempVar);
            tempVar._setOption(option());
            return tempVar;
        }
    }
}
