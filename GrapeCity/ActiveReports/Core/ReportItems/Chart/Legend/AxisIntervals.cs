/*
 * Stores three intervals for an axis: the major tick, minor tick and label intervals, each a
 * double. Every setter passes the incoming value through a fresh DoubleValidator and stores what
 * the validator returns. The constructor fills all three from EmbeddedArrays.GetDouble(1) before
 * any JSON is applied.
 */
using System;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisIntervals : OptionBase, ITickIntervals, IChartOption {
        private double _majorTickInterval;
        private double _minorTickInterval;
        private double _labelInterval;

        [Converter(typeof(IntConverter), new object[] { true })]
        [Validator(typeof(DoubleValidator), new object[] { true, 1, null, true })]
        public double majorTickInterval
        {
            get {
                return _majorTickInterval;
            }
            set {
                // The validator's return value replaces the argument, so the field holds the
                // validated value rather than the raw input; the constructor arguments repeat the
                // attribute's arguments and add a trailing false, and the two other setters use
                // the same call.
                value = new DoubleValidator(true, 1, null, true, false).validate(value, null, this);
                if(_majorTickInterval != value)_majorTickInterval = value;
            }
        }

        [Converter(typeof(IntConverter), new object[] { true })]
        [Validator(typeof(DoubleValidator), new object[] { true, 1, null, true })]
        public double minorTickInterval
        {
            get {
                return _minorTickInterval;
            }
            set {
                value = new DoubleValidator(true, 1, null, true, false).validate(value, null, this);
                if(_minorTickInterval != value)_minorTickInterval = value;
            }
        }

        [Converter(typeof(IntConverter), new object[] { true })]
        [Validator(typeof(DoubleValidator), new object[] { true, 1, null, true })]
        public double labelInterval
        {
            get {
                return _labelInterval;
            }
            set {
                value = new DoubleValidator(true, 1, null, true, false).validate(value, null, this);
                if(_labelInterval != value)_labelInterval = value;
            }            
        }

        public AxisIntervals(System.Nullable<System.Text.Json.JsonElement> json = null, System.Nullable<bool> isRawOptions = null) : base(
                    default(System.Nullable<System.Text.Json.JsonElement>), isRawOptions            
        )
        {
            // Defaults are set before the JSON is applied so that values present in the JSON
            // override them; the base receives no JSON element.
            _majorTickInterval = EmbeddedArrays.GetDouble(1);
            _minorTickInterval = EmbeddedArrays.GetDouble(1);
            _labelInterval = EmbeddedArrays.GetDouble(1);
            if(json.HasValue) JsonHelper.ApplyStrictOptions<AxisIntervals>(this, json, isRawOptions);
        }
    }
}
