/*
 * Stores padding settings for data labels together with a style for the connecting line. Both
 * padding setters pass the incoming number through a newly built DoubleValidator and keep whatever
 * it returns. All three setters write the backing field only when the new value differs from the
 * stored one. The converter and validator attributes describe the same settings declaratively for
 * the option framework built on ChartItemOptions.
 */
using System;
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
    internal class BarPaddingOptions
        : ChartItemOptions, IDataLabelPadded, ILabelTemplate, IChartOption, ICloneable<IDataLabelPadded>
    {
        private double _minPaddingInside;
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        [ValidatorAttribute(typeof(DoubleValidator), new object[] { true, 0, null, true })]
        public double minPaddingInside
        {
            get
            {
                return _minPaddingInside;
            }

            set
            {
                // The validator is rebuilt on every assignment from flags and a nullable double
                // read from EmbeddedArrays, plus a null second nullable double. Its result
                // replaces value, so the comparison and the stored field both see the validated
                // number. The looked-up resource string and this are passed along as context.
                value = new DoubleValidator(EmbeddedArrays.GetInt(1) != 0, new System.Nullable<double>(EmbeddedArrays.GetDouble(0)), default(System.Nullable<double>), EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("跪跁跐跬跌跥跕跟跁跁跌跀跆踳踄踋踌踪踡跬", 61315), this);
                // Ordinary double inequality means that assigning the stored value again is
                // skipped, while a NaN never equals itself and so is written every time.
                if (value != _minPaddingInside)
                {
                    _minPaddingInside = value;
                }
            }
        }
        private double _paddingOutside;
        [ConverterAttribute(typeof(DoubleConverter), new object[] { true })]
        [ValidatorAttribute(typeof(DoubleValidator), new object[] { true, 0, null, true })]
        public double paddingOutside
        {
            get
            {
                return _paddingOutside;
            }

            set
            {
                // Same validation as minPaddingInside, differing only in the resource string
                // passed as context.
                value = new DoubleValidator(EmbeddedArrays.GetInt(1) != 0, new System.Nullable<double>(EmbeddedArrays.GetDouble(0)), default(System.Nullable<double>), EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("跪跁跐跬跌跥跕跟跁跁跌跀跆踳踁踁跽跙跞跜距跙跏", 58331), this);
                if (value != _paddingOutside)
                {
                    _paddingOutside = value;
                }
            }
        }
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
                // Casting both sides to object forces a reference check, so any equality operator
                // on StyleOption is bypassed. The same instance is skipped, but a distinct and
                // equal instance is still stored.
                if ((object)_connectingLineStyle != (object)value)
                {
                    _connectingLineStyle = value;
                }
            }
        }
    }
}
