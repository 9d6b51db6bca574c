/*
 * Maps each data point's aggregated value to a marker size for a circle-size legend. The size
 * limits are fixed at construction. _minValue and _maxValue start unset and are written by the
 * ValueRangeCalculator returned from CreateInitializer. _getSizeByPoint reads a point's aggregate
 * for the owner's legend field and places it within that value range on a power curve. Until both
 * bounds are set and differ, every point gets _minSize.
 */
using System;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.O;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.TypeScript.CollectionUtilities;
using GrapeCity.DataVisualization.Chart.Styles;
using GrapeCity.DataVisualization.Chart.Styles.Underline;
using GrapeCity.DataVisualization.Chart.CartesianCharts.Cartesian;
using GrapeCity.DataVisualization.Chart.CartesianCharts.Common.Models;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Charting;
using GrapeCity.DataVisualization.Infrastructure;
using GrapeCity.DataVisualization.TypeScript;
using GrapeCity.DataVisualization.Chart.Components;
using GrapeCity.DataVisualization.Chart.Core.Models.Data.DataTable;
using GrapeCity.DataVisualization.Chart.Core.Models.Data.Encoding.Channel;
using GrapeCity.DataVisualization.Chart.Core.Models.Layer;
using GrapeCity.DataVisualization.Chart.Core.Models.Layout;
using GrapeCity.DataVisualization.Chart.Core.Models.PlotArea;
using GrapeCity.DataVisualization.Chart.Core.Models.PlotArea.PointViews;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using static __;

    internal class SizeByValueModel : LegendBase<ISizeLegendSource>, ISizeEncodingModel, ILegend, IInterfaceQueryable
    {
        
        /// <summary>
        /// Smallest aggregate value across the legend's points; null until the range has been
        /// calculated.
        /// </summary>
        public System.Nullable<double> _minValue { get; set; }
        
        public System.Nullable<double> _maxValue { get; set; }
        
        /// <summary>
        /// Size bounds taken from the size range options; they only change in the constructor.
        /// </summary>
        public double _minSize { get; private set; }
        
        public double _maxSize { get; private set; }
        
        public SizeByValueModel(ISizeLegendSource plotArea, double minSize, double maxSize) : base(plotArea)
        {
            this._minSize = minSize;
            this._maxSize = maxSize;
        }
        
        protected override ILegendInitializer CreateInitializer()
        {
            return new ValueRangeCalculator(this, this.owner);
        }
        
        public System.Nullable<double> _getSizeByPoint(IPointView2 point)
        {
            // Both bounds must exist and differ, because equal bounds would make the divisor below
            // zero.
            if (this._minValue.HasValue && this._maxValue.HasValue && this._minValue != this._maxValue)
            {
                if (this.owner.IsNotNull())
                {
                    var fieldDefinition = this.owner;
                    // Uses the same field and aggregate that ValueRangeCalculator reads, so the
                    // value is on the same scale as the bounds.
                    System.Nullable<double> value = (System.Nullable<double>) point._getAggregateValue(fieldDefinition._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), fieldDefinition._getAggregateFieldLegendEncodingDefinition()._aggregate);
                    if (value.HasValue)
                    {
                        if (!NumberUtil.isNaN(value))
                        {
                            var delta1 = value - this._minValue;
                            var delta2 = this._maxValue - this._minValue;
                            // The normalised position (value - min) / (max - min) is raised to a
                            // fixed exponent p, then scaled into the size range. Example: min 10,
                            // max 50 and value 30 give 0.5; with sizes 4 to 20 the result is 0.5^p
                            // × 16 + 4. A value outside the bounds gives a ratio outside 0 to 1.
                            return (System.Nullable<double>) MathHelper.pow(delta1 / delta2, EmbeddedArrays.GetDouble(27)) * (this._maxSize - this._minSize) + this._minSize;
                        }
                    }
                }
            }
            // Fallback size for a missing or flat range, a missing owner, or a null or NaN value.
            return this._minSize;
        }
    }
}
