/*
 * Describes a circle-size legend. It holds a numeric aggregate field from the plot definition,
 * tagged with the CircleSize legend type and the CircleSizeLegend visual, plus a size range.
 * LegendDefinitionPlugin creates it. _createDataModel turns it into a SizeByValueModel that uses
 * this definition as its owner and carries over the range's minSize and maxSize.
 */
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

    internal class SizeLegendDefinition : AggregateNumberFieldLegendItemBase, ISizeLegendSource, IAggregateNumberFieldLegendEncoding, IAggregateFieldLegendEncoding, ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
    {
        
        public SizeLegendDefinition(IPlotDefinition dataSchema, INumberFieldEncoding categoryFieldGroup, ISizeRange argumentsOption) : base(dataSchema, GrapeCity.DataVisualization.Options.LegendType.CircleSize, GrapeCity.DataVisualization.Chart.LegendVisualType.CircleSizeLegend, categoryFieldGroup)
        {
            // Kept so that each data model created later receives the same size bounds.
            this._argumentsOption = argumentsOption;
        }
        
        public ISizeRange _argumentsOption { get; private set; }
        
        public override ILegend _createDataModel()
        {
            // minSize and maxSize are read as doubles at creation time. A model created earlier
            // therefore keeps its bounds even if the range object later reports different values.
            return new SizeByValueModel(this, this._argumentsOption.minSize, this._argumentsOption.maxSize);
        }
    }
}
