/*
 * Holds a minimum and maximum marker size as doubles. The constructor first loads both defaults
 * from EmbeddedArrays. Then, only when a JSON element is supplied, it hands itself to
 * JsonHelper.ApplyStrictOptions, so anything applied from JSON lands on top of the defaults. Each
 * setter validates its number on its own with a DoubleValidator before storing it if it changed,
 * and nothing here compares minSize with maxSize.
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
    internal class MarkerSizeOptions
        : OptionBase, ISizeRange, IChartOption
    {
        private double _minSize;
        [ConverterAttribute(typeof(DoubleConverter), new object[] { false })]
        [ValidatorAttribute(typeof(DoubleValidator), new object[] { false, 0, null, true })]
        public double minSize
        {
            get
            {
                return _minSize;
            }

            set
            {
                // The validated result replaces value, so comparison and storage use what
                // DoubleValidator returns rather than the raw input.
                value = new DoubleValidator(EmbeddedArrays.GetInt(0) != 0, new System.Nullable<double>(EmbeddedArrays.GetDouble(0)), default(System.Nullable<double>), EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("跧跡跟跴踒踰踺踰跽践踡躟跊躉躄躈躓躁躖跴", 58086), this);
                if (_minSize != value)
                {
                    _minSize = value;
                }
            }
        }
        private double _maxSize;
        [ConverterAttribute(typeof(DoubleConverter), new object[] { false })]
        [ValidatorAttribute(typeof(DoubleValidator), new object[] { false, 0, null, true })]
        public double maxSize
        {
            get
            {
                return _maxSize;
            }

            set
            {
                // Same validation as minSize, differing only in the resource string passed as
                // context.
                value = new DoubleValidator(EmbeddedArrays.GetInt(0) != 0, new System.Nullable<double>(EmbeddedArrays.GetDouble(0)), default(System.Nullable<double>), EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0).validate(value, ResourceStrings.LookupString("跧跡跟跴踒踰踺踰跽践踡躆躈躔躙躊躅躗跴", 63648), this);
                if (_maxSize != value)
                {
                    _maxSize = value;
                }
            }
        }

        /// <summary>
        /// The base receives a null JSON element, so JSON is handled here and not in the base
        /// constructor, while strictMode is passed to both.
        /// </summary>
        public MarkerSizeOptions(System.Nullable<System.Text.Json.JsonElement> json = default, System.Nullable<bool> strictMode = default) : base(default(System.Nullable<System.Text.Json.JsonElement>), strictMode)
        {
            // Defaults are written straight to the fields, which bypasses the setters and their
            // validation.
            _minSize = EmbeddedArrays.GetDouble(1);
            _maxSize = EmbeddedArrays.GetDouble(28);
            int missing;
            if (json.HasValue)
            {
                missing = 0;
            }
            else
            {
                missing = 1;
            }

            // With no JSON, the object keeps the defaults from EmbeddedArrays.
            if (missing == 0)
            {
                // Receives the original nullable json and strictMode once the defaults are in
                // place.
                JsonHelper.ApplyStrictOptions<MarkerSizeOptions>(this, json, strictMode);
            }
        }
    }
}
