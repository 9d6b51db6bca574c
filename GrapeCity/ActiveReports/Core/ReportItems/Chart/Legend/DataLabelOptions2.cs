/*
 * Holds the options for a bar data label: an optional shape, vertical and horizontal alignment, a
 * validated offset string, an optional angle and a connecting line style. Each setter stores the
 * new value only when it differs from the current one, using a comparison suited to its type. The
 * nullable shape and angle compare HasValue plus value, the enums and the string use plain
 * inequality, and the style uses reference inequality. Only the offset goes through a validator,
 * and the converter attributes tell the option framework how to read each setting.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Radar;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart.PieOptionActions;
using GrapeCity.DataVisualization.Chart.DataLabelOptionActions;
using GrapeCity.DataVisualization.Chart.DataTableOptionActions;
using GrapeCity.DataVisualization.Chart.AxisOptionActions;
using GrapeCity.DataVisualization.Chart.CandlestickOptionActions;
using GrapeCity.DataVisualization.Chart.ChartOptionActions;
using GrapeCity.DataVisualization.Chart.GaugeOptionActions;
using GrapeCity.DataVisualization.Chart.LegendOptionActions;
using GrapeCity.DataVisualization.Chart.RadarOptionActions;
using GrapeCity.DataVisualization.Validator;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataLabelOptions2
        : ChartItemOptions, IDataLabelBar, ILabelTemplate, IChartOption, ICloneable<IDataLabelBar>
    {
        /// <summary>
        /// Backing field for offset, declared ahead of the other fields; C# member order has no
        /// effect on which property uses it.
        /// </summary>
        private string _offset;
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(GrapeCity.DataVisualization.Options.DataLabelShapeType) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(GrapeCity.DataVisualization.Options.DataLabelShapeType) })]
        public System.Nullable<GrapeCity.DataVisualization.Options.DataLabelShapeType> shape
        {
            get
            {
                return _shape;
            }

            set
            {
                System.Nullable<GrapeCity.DataVisualization.Options.DataLabelShapeType> current = _shape;
                System.Nullable<GrapeCity.DataVisualization.Options.DataLabelShapeType> incoming = value;
                // Two values count as equal only when both HasValue flags and both
                // GetValueOrDefault results match, and the ternary turns equality into 1, so 0
                // means changed. For example, a stored null and an incoming shape equal to the
                // enum's default give matching GetValueOrDefault results but different HasValue
                // flags, so the incoming value is written.
                if ((!(current.GetValueOrDefault() == incoming.GetValueOrDefault() & current.HasValue == incoming.HasValue) ? 0 : 1) == 0)
                {
                    _shape = value;
                }
            }
        }
        private GrapeCity.DataVisualization.Options.VAlign _vAlign;
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(GrapeCity.DataVisualization.Options.VAlign) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(GrapeCity.DataVisualization.Options.VAlign) })]
        public GrapeCity.DataVisualization.Options.VAlign vAlign
        {
            get
            {
                return _vAlign;
            }

            set
            {
                // Enum inequality compares the underlying numbers, so assigning the current
                // alignment again does nothing.
                if (_vAlign != value)
                {
                    _vAlign = value;
                }
            }
        }
        private GrapeCity.DataVisualization.Options.SwapBarHAlign _hAlign;
        [ConverterAttribute(typeof(EnumConverter2), new object[] { true, typeof(GrapeCity.DataVisualization.Options.SwapBarHAlign) })]
        [ConverterAttribute(typeof(EnumConverter), new object[] { true, typeof(GrapeCity.DataVisualization.Options.SwapBarHAlign) })]
        public GrapeCity.DataVisualization.Options.SwapBarHAlign hAlign
        {
            get
            {
                return _hAlign;
            }

            set
            {
                if (_hAlign != value)
                {
                    _hAlign = value;
                }
            }
        }
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(StringConverter), new object[] { false })]
        [ValidatorAttribute(typeof(StringValidator), new object[] { false })]
        public string offset
        {
            get
            {
                return _offset;
            }

            set
            {
                // The validator is built with a flag from EmbeddedArrays and given a looked-up
                // resource string as context. Its result replaces value before the comparison, so
                // the field only ever receives what StringValidator returns.
                value = new StringValidator(EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("跼跡跟跴踒踰踺踰跽践踡躀躅躃躙", 63650), this);
                // String inequality compares contents, so a new string with the same text as the
                // stored one counts as unchanged, and null against null is unchanged too.
                int unchanged;
                if (_offset != value)
                {
                    unchanged = 0;
                }
                else
                {
                    unchanged = 1;
                }

                if (unchanged == 0)
                {
                    _offset = value;
                }
            }
        }
        private System.Nullable<double> _angle;
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        public System.Nullable<double> angle
        {
            get
            {
                return _angle;
            }

            set
            {
                System.Nullable<double> current = _angle;
                System.Nullable<double> incoming = value;
                // Same HasValue-plus-value test as the shape setter. For example, stored 45 and
                // incoming 45 are skipped, while stored null and incoming 0 differ in HasValue and
                // are written. A NaN never equals itself, so it is written on every assignment.
                if ((!(current.GetValueOrDefault() == incoming.GetValueOrDefault() & current.HasValue == incoming.HasValue) ? 0 : 1) == 0)
                {
                    _angle = value;
                }
            }
        }
        /// <summary>
        /// Backing field for the shape property defined above.
        /// </summary>
        private System.Nullable<GrapeCity.DataVisualization.Options.DataLabelShapeType> _shape;
        private StyleOption _connectingLineStyle;
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StrokeStyleConverter), new object[] { true })]
        [ConverterAttribute(typeof(AchConverter), new object[] { true })]
        public StyleOption connectingLineStyle
        {
            get
            {
                return _connectingLineStyle;
            }

            set
            {
                // Reference check through object casts, so an equal but separate StyleOption
                // instance is still stored.
                if ((object)_connectingLineStyle != (object)value)
                {
                    _connectingLineStyle = value;
                }
            }
        }
    }
}
