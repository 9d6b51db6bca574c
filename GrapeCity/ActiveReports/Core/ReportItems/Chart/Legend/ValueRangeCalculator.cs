/*
 * Computes the value range used to size circle-size legend points. During layout preparation it
 * asks the built-in legend data-points policy for the legend source's point views. It reads each
 * point's aggregate for the legend's field and aggregate, keeping the smallest and largest values.
 * It stores them as _minValue and _maxValue on the SizeByValueModel, where _getSizeByPoint uses
 * them to scale sizes. ApplyLayout simply hands the plot to ApplyAdopter.
 */
using System;
using System.Collections.Generic;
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

    internal class ValueRangeCalculator : LegendBase2<SizeByValueModel, ISizeLegendSource>
    {
        
        public ValueRangeCalculator(SizeByValueModel model, ISizeLegendSource plotArea) : base(model, plotArea)
        {
        }
        
        protected override void PrepareLayout(IChartPlot eventArgs)
        {
            var plugins = eventArgs._getDefinition()._plotAreaOption.plugins;
            var pluginCollection = eventArgs._getDefinition()._pluginCollection;
            // Point views come from the built-in legend data-points policy, chosen using the plot
            // area's plugin options and plugin collection.
            var splitPoints = DataPointsPolicyBuilders._defaultBuildInLegendDataPointsPolicyBuilders()._dataPointsPolicy(this.legendDataSource, plugins, pluginCollection)._getPointViews(eventArgs, this.legendDataSource);
            // The running extremes start from fixed seed values; if no point has a usable value,
            // the seeds are stored unchanged.
            double maxValue = EmbeddedArrays.GetDouble(55);
            var minValue = EmbeddedArrays.GetDouble(31);
            foreach (var point in splitPoints)
            {
                var value = (System.Nullable<double>) point._getAggregateValue(this.plotDefinition._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), this.plotDefinition._getAggregateFieldLegendEncodingDefinition()._aggregate);
                // Null and NaN values are skipped so they cannot distort the range.
                if (value.NotHasValue() || NumberUtil.isNaN(value))
                {
                    continue;
                }
                // Example: values 7, 3 and 12 leave minValue at 3 and maxValue at 12, provided the
                // seeds lie outside that span.
                if (maxValue < value.GetValueOrDefault() & value.HasValue)
                {
                    maxValue = value.Value;
                }
                if (minValue > value.GetValueOrDefault() & value.HasValue)
                {
                    minValue = value.Value;
                }
            }
            // Both bounds are written together. Equal bounds, such as those from a single point,
            // make SizeByValueModel give every point its minimum size.
            this.legendDataSource._minValue = minValue;
            this.legendDataSource._maxValue = maxValue;
        }

        protected override void ApplyLayout(IChartPlot eventArgs)
        {
            this.ApplyAdopter(eventArgs);
        }
    }
}
