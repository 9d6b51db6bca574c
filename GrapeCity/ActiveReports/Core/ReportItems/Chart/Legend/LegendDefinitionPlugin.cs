/*
 * Builds a circle-size legend definition from a legend option once plugin lookup has selected this
 * builder. _buildLegendDefinition first resolves the legend type and stops unless it is
 * CircleSize. It then turns the option's field, label and sort into a numeric field definition and
 * a sort order checked against the plot's data schema. The field, an aggregate and the sort are
 * grouped into an AggregateFieldSource, and marker size limits come from the plugin arguments.
 * Together they form a SizeLegendDefinition, whose data model later maps values to sizes.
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

    internal class LegendDefinitionPlugin : LegendDefinitionBuilder, IPluginInfo, IInterfaceQueryable
    {
        
        public LegendDefinitionPlugin()
        {
            this.name = "default";
            this.type = "circleSizeLegendDefinitionPlugin";
            this.priority = 1d;
        }
        
        public override ILegendDefinition2 _buildLegendDefinition(IPlotDefinition dataSchema, IFieldRef option, IPlugin plugin)
        {
            // Any legend type other than CircleSize produces null, so the remaining steps only run
            // for circle-size legends.
            if (ResolveLegendType(option) != GrapeCity.DataVisualization.Options.LegendType.CircleSize)
                return default(ILegendDefinition2);
            // The option is read as ICategoryAggregate for its field, label, sort and aggregate
            // settings.
            var legendOption = option as ICategoryAggregate;
            // Arguments stay null when no plugin is passed.
            IChartOption arguments = (plugin.IsNotNull() ? plugin.arguments : default(IChartOption));
            ITypedDataFieldDefinition<IDataField2> valueField = default(ITypedDataFieldDefinition<IDataField2>);
            valueField = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(legendOption.@field, dataSchema._dataSchema, legendOption.label);
            // The sort is built with a null aggregate, so no aggregate override is applied to the
            // sort.
            ISortOrder sortDefinition = DataFieldDefinitionFactory._buildSortDefinition(legendOption.sort, dataSchema._dataSchema, legendOption.@field, default(System.Nullable<GrapeCity.DataVisualization.Options.Aggregate>));
            // Without a numeric field definition there is nothing to size by, so null is returned
            // and the sort built above is discarded.
            if (valueField.IsNull())
            {
                return default(ILegendDefinition2);
            }
            var strictMode = (System.Nullable<bool>) arguments.As<IStrictModeOption>()?._strictMode;
            // Size range: arguments that already implement ISizeRange are used directly. Otherwise
            // MarkerSizeOptions is built from their option() value and the strict-mode flag.
            ISizeRange param = arguments.As<ISizeRange>() ?? new MarkerSizeOptions(arguments?.option(), strictMode);
            // When the option leaves the aggregate unset, it falls back to Sum.
            var valueFieldGroup = new AggregateFieldSource(valueField, EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.Aggregate>(legendOption.aggregate, GrapeCity.DataVisualization.Options.Aggregate.Sum), sortDefinition);
            return new SizeLegendDefinition(dataSchema, valueFieldGroup, param);
        }
        
        public string name { get; private set; }
        
        public string type { get; private set; }
        
        public double priority { get; private set; }
        
        /// <summary>
        /// Matches only its own type key or "all"; other keys return null.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string type)
        {
            if (type == "circleSizeLegendDefinitionPlugin" || type == "all")
                return this;
            return null;
        }
        
        /// <summary>
        /// Shared instance with the fixed identity set in the constructor.
        /// </summary>
        public static readonly LegendDefinitionPlugin defaultPlugin = new LegendDefinitionPlugin();
    }
}
