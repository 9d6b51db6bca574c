/*
 * Stroke and fill settings for a legend shape, with a record of whether any of them was changed
 * through a property. Each public property setter passes the value through its validator where it
 * has one, stores it only if it differs from the current value, and then raises
 * _onPropertyChanged. The override of that method sets _changed before passing the notification
 * on. The _get/_set method pairs read and write the same backing fields directly, skipping
 * validation and notification, so they never set _changed.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.ActiveReports.Core.ReportItems;
    using GrapeCity.DataVisualization.Chart;

    internal partial class ShapeStyleOption : ObservableOption, StyleOption, IChartOption, IStrokeStyle
    {
        /// <summary>
        /// Set by _onPropertyChanged and never cleared in this class, so once any property setter
        /// stores a new value, _isChanged returns true for the rest of the object's life.
        /// </summary>
        private bool _changed;
        /// <summary>
        /// Null means the setting is not given; the nullable comparison in the setter treats null
        /// and a number as different.
        /// </summary>
        private double? _fillOpacity;
        private double? _strokeOpacity;
        private IColorOption _stroke;
        private double? _strokeWidth;
        private string _strokeDasharray;
        private IColorOption _fill;
        public static ShapeStyleOption _buildEmptyStyleOption()
        {
            return new ShapeStyleOption(null);
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[] { false, 0, 1, true })]
        public double? fillOpacity
        {
            get
            {
                return _fillOpacity;
            }

            set
            {
                // The validator's return value replaces the input before the comparison, so what
                // is compared and stored is the validated form; assigning the same value twice
                // raises the notification only once.
                value = new NullableDoubleValidator(false, 0, 1, true, false, false, false).validate(value, "fillOpacity", this);
                if (_fillOpacity != value)
                {
                    _fillOpacity = value;
                    _onPropertyChanged("fillOpacity");
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[] { false, 0, 1, true })]
        public double? strokeOpacity
        {
            get
            {
                return _strokeOpacity;
            }

            set
            {
                // Works like fillOpacity: validated with the same arguments, and notified only
                // when the stored value actually changes.
                value = new NullableDoubleValidator(false, 0, 1, true, false, false, false).validate(value, "strokeOpacity", this);
                if (_strokeOpacity != value)
                {
                    _strokeOpacity = value;
                    _onPropertyChanged("strokeOpacity");
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(CssColorConverter), new object[] { true })]
        [ConverterAttribute(typeof(ColorOptionConverter), new object[] { true })]
        public IColorOption stroke
        {
            get
            {
                return _stroke;
            }

            set
            {
                // IColorOption is an interface, so != compares references; a distinct color object
                // with equal content still counts as a change and raises a notification.
                if (_stroke != value)
                {
                    _stroke = value;
                    _onPropertyChanged("stroke");
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[] { false, 0, null, true })]
        public double? strokeWidth
        {
            get
            {
                return _strokeWidth;
            }

            set
            {
                // Unlike the opacities, the validator gets null in place of 1 as its third
                // argument.
                value = new NullableDoubleValidator(false, 0, null, true, false, false, false).validate(value, "strokeWidth", this);
                if (_strokeWidth != value)
                {
                    _strokeWidth = value;
                    _onPropertyChanged("strokeWidth");
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        [ValidatorAttribute(typeof(DashArrayValidator), new object[] { false })]
        public string strokeDasharray
        {
            get
            {
                return _strokeDasharray;
            }

            set
            {
                value = new DashArrayValidator(false).validate(value, "strokeDasharray", this);
                // String != compares contents, so assigning an equal string held in a different
                // instance raises no notification.
                if (_strokeDasharray != value)
                {
                    _strokeDasharray = value;
                    _onPropertyChanged("strokeDasharray");
                }
            }
        }

        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(CssColorConverter), new object[] { true })]
        [ConverterAttribute(typeof(ColorOptionConverter), new object[] { true })]
        public IColorOption Fill
        {
            get
            {
                return _fill;
            }

            set
            {
                if (_fill != value)
                {
                    _fill = value;
                    _onPropertyChanged("fill");
                }
            }
        }

        /// <summary>
        /// The _get/_set pairs below bypass the properties: no validator runs, no notification is
        /// raised and _changed stays as it was.
        /// </summary>
        public double? _getFillOpacity()
        {
            return _fillOpacity;
        }

        /// <summary>
        /// Any value can be stored here, including one the fillOpacity setter's validator would
        /// reject or alter.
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

        public IColorOption _getFill()
        {
            return _fill;
        }

        public void _setFill(IColorOption value)
        {
            _fill = value;
        }

        /// <summary>
        /// The flag is set before the base call, so any code run by the base notification already
        /// sees _isChanged return true.
        /// </summary>
        public override void _onPropertyChanged(string propertyName)
        {
            _changed = true;
            base._onPropertyChanged(propertyName);
        }

        public virtual bool _isChanged()
        {
            return _changed;
        }
    }
}
