/*
 * Holds the fill and stroke settings of a chart legend style: fill color and opacity, plus stroke
 * color, opacity, width and dash pattern. The public properties pass numeric and dash values
 * through a validator before storing them. The paired _get methods read through those properties,
 * while the _set methods write the backing fields directly and skip validation. The constructor
 * resets every field and, when given a JSON element, fills the fields from it. CopyStyleTo copies
 * all six fields into another instance.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using System.Text.Json;

    #nullable enable

    /// <summary>
    /// Abstract, so only derived styles are instantiated; they reach CopyStyleTo because it is
    /// protected.
    /// </summary>
    internal abstract class FillStrokeStyle : OptionBase, StyleOption, IChartOption, IStrokeStyle {

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[] { false, 0, 1, true })]
        public double? fillOpacity {
            get { return _fillOpacity; }
            set {
                // The validator gets the same first four arguments as the attribute above. The
                // stored value is the validator's result, not the raw input, and the looked-up
                // string and this instance are passed along with it.
                value = new NullableDoubleValidator(false, 0, 1, true, false, false, false).validate(value, ResourceStrings.LookupString("", 63613), this);

                // The comparison only skips storing an equal value, so the field ends up matching
                // the validated value either way.
                if (_fillOpacity != value)
                    _fillOpacity = value;
            }
        }
        private double? _fillOpacity;

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[] { false, 0, 1, true })]
        public double? strokeOpacity {
            get { return _strokeOpacity; }
            set {
                value = new NullableDoubleValidator(false, 0, 1, true, false, false, false).validate(value, ResourceStrings.LookupString("", 60358), this);

                if (_strokeOpacity != value)
                    _strokeOpacity = value;
            }
        }
        private double? _strokeOpacity;

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(CssColorConverter), new object[] { true })]
        [ConverterAttribute(typeof(ColorOptionConverter), new object[] { true })]
        public virtual IColorOption stroke {
            get { return _stroke; }
            set {
                // The condition never blocks a change, so any value, including null, is stored
                // unvalidated.
                if (_stroke != value || _stroke == null)
                    _stroke = value;
            }
        }
        private IColorOption _stroke;

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[] { false, 0, null, true })]
        public double? strokeWidth {
            get { return _strokeWidth; }
            set {
                // Unlike the opacities, the third validator argument is null here, matching the
                // attribute.
                value = new NullableDoubleValidator(false, 0, null, true, false, false, false).validate(value, ResourceStrings.LookupString("", 60861), this);

                if (_strokeWidth != value || _strokeWidth == null)
                    _strokeWidth = value;
            }
        }
        private double? _strokeWidth;

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        [ValidatorAttribute(typeof(DashArrayValidator), new object[] { false })]
        public string? strokeDasharray {
            get { return _strokeDasharray; }
            set {
                // Dash strings go through their own validator before being stored.
                value = new DashArrayValidator(false).validate(value, ResourceStrings.LookupString("", 61713), this);

                if (_strokeDasharray != value)
                    _strokeDasharray = value;
            }
        }
        private string? _strokeDasharray;

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(CssColorConverter), new object[] { true })]
        [ConverterAttribute(typeof(ColorOptionConverter), new object[] { true })]
        public virtual IColorOption Fill {
            get { return _fill; }
            set {
                if (_fill != value || _fill == null)
                    _fill = value;
            }
        }
        private IColorOption _fill;

        public double? _getFillOpacity() {  return fillOpacity; }
        /// <summary>
        /// Writes the field directly, so the property's validator is skipped. For example, passing
        /// 2 stores 2 without going through the NullableDoubleValidator call.
        /// </summary>
        public void _setFillOpacity(double? _p) {
            this._fillOpacity = _p;
        }


        public double? _getStrokeOpacity() {  return strokeOpacity; }
        /// <summary>
        /// Like the other _set methods, this bypasses validation and the equality check.
        /// </summary>
        public void _setStrokeOpacity(double? stroke) {
            this._strokeOpacity = stroke;
        }


        public IColorOption _getStroke() { return stroke; }
        public void _setStroke(IColorOption _p) {
            this._stroke = _p;
        }

        
        public double? _getStrokeWidth() { return strokeWidth; }
        public void _setStrokeWidth(double? _p) {
            this._strokeWidth = _p;
        }

        
        public string? _getStrokeDasharray() {  return strokeDasharray; }
        /// <summary>
        /// The parameter is declared non-nullable, though the field and property accept null.
        /// </summary>
        public void _setStrokeDasharray(string _p) {
            this._strokeDasharray = _p;
        }

        
        public IColorOption _getFill() { return Fill; }
        public void _setFill(IColorOption _p) {
            this._fill = _p;
        }

    
        /// <summary>
        /// The base receives null instead of rdlSource. The JSON is applied afterwards by
        /// JsonHelper.ApplyStrictOptions with the same undefined flag.
        /// </summary>
        public FillStrokeStyle(JsonElement? rdlSource = null, bool? undefined = null) : base(null, undefined) {
            // Every field is reset first, so any setting the JSON does not supply stays null.
            _fillOpacity = default;
            _strokeOpacity = default;
            _stroke = default;
            _strokeWidth = default;
            _strokeDasharray = default;
            _fill = default;

            if (rdlSource.HasValue) {
                JsonHelper.ApplyStrictOptions<FillStrokeStyle>(this, rdlSource, undefined);
                return;
            }

        } //Ctor

        /// <summary>
        /// Writes the target's fields directly, so no validation runs on the target.
        /// </summary>
        protected void CopyStyleTo(FillStrokeStyle targetOb_8d) {
            targetOb_8d._fillOpacity = this._fillOpacity;

            targetOb_8d._strokeOpacity = this._strokeOpacity;

            // Color options are passed through ChartItemCloner's clone marker rather than
            // assigned, and a null source stays null. Numbers and the dash string are assigned as
            // they are.
            targetOb_8d._stroke = this._stroke is null ? null : ChartItemCloner._colorOptionCloneMarker._cloneOf(this._stroke);

            targetOb_8d._strokeWidth = this._strokeWidth;

            targetOb_8d._strokeDasharray = this._strokeDasharray;

            targetOb_8d._fill = this._fill is null ? null : ChartItemCloner._colorOptionCloneMarker._cloneOf(this._fill);

        }

    }
}
