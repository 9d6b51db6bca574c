/*
 * Builds the render-time chart data region. The constructor pairs each data region of the data
 * scope with the plot definition at the same index, builds a TablixData body and category and
 * series member definitions for it, and stores one PlotComponent per plot. Header, footer, plot
 * area and custom palette are created on first read and cached in fields. Clicks are resolved by
 * looking up an image map id in the Actions dictionary, which is handed out by reference so
 * callers can fill it. GetService answers requests for the chart definition type with the
 * definition itself.
 */
using System;
using System.Drawing;
using System.Collections.Generic;
using System.Diagnostics;
using System.Linq;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Extensibility.Rendering;
using GrapeCity.ActiveReports.Rendering.Components;
using GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal sealed class ChartReportItem : GrapeCity.ActiveReports.Rendering.Components.DataRegion, GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IChart
    {
        /// <summary>
        /// Filled only in the constructor, in the same order as Definition.Plots.
        /// </summary>
        private System.Collections.Generic.List<GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlot> plots = new System.Collections.Generic.List<GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlot>();
        private string[] customPalette;
        private GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IHeaderFooter footer;
        private GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IHeaderFooter header;
        private GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlotArea plotArea;
        private readonly System.Collections.Generic.IDictionary<string, GrapeCity.ActiveReports.Extensibility.Rendering.Components.IAction> actions = new System.Collections.Generic.Dictionary<string, GrapeCity.ActiveReports.Extensibility.Rendering.Components.IAction>();

        public ChartReportItem(GrapeCity.ActiveReports.Rendering.Components.IReportItemProgram<GrapeCity.ActiveReports.PageReportModel.ReportItem> program, GrapeCity.ActiveReports.Rendering.IDataScopeInternal data)
          : base(program, data)
        {
            // Index i of DataContent.Regions, Scope.Regions and Definition.Plots is taken to
            // describe the same plot, so the other two must have at least as many entries as
            // DataContent.Regions.
            for (int index = 0; index < ((IEnumerable<GrapeCity.Enterprise.Data.DataEngine.Def.Region>)data.DataContent.Regions).Count<GrapeCity.Enterprise.Data.DataEngine.Def.Region>(); ++index)
            {
                GrapeCity.Enterprise.Data.DataEngine.Def.Region region = data.DataContent.Regions[index];
                GrapeCity.Enterprise.Data.DataEngine.DataTree<object>.DataRegion region1 = ((GrapeCity.Enterprise.Data.DataEngine.DataTree<object>.Scope)data.Scope).Regions[index];
                int index1 = index;
                // The casts require each region and its data-tree node to be tablix shaped;
                // anything else throws InvalidCastException.
                GrapeCity.ActiveReports.Rendering.Data.TablixData body = new GrapeCity.ActiveReports.Rendering.Data.TablixData((GrapeCity.Enterprise.Data.DataEngine.Def.Tablix)region, (GrapeCity.Enterprise.Data.DataEngine.DataTree<object>.Tablix)region1, data.EvaluationContext, (GrapeCity.ActiveReports.Extensibility.Rendering.Components.IDataScope)data);
                // The general definition is built first and replaced for XY plots, using the
                // grouped builder when the plot has series groupings and the no-group builder
                // otherwise.
                ChartDefinitionBuilder.ChartDef chartDef = ChartDefinitionBuilder.MakeDefinition(this.Definition.Plots[index1]);
                if (this.Definition.Plots[index1].IsXYType())
                {
                    if (this.Definition.Plots[index1].SeriesGroupings.Count > 0)
                        chartDef = ChartDefinitionBuilder.MakeDefinitionForXYGrouped(this.Definition.Plots[index1]);
                    else
                        chartDef = ChartDefinitionBuilder.MakeDefinitionForXYNoGroups(this.Definition.Plots[index1]);
                }
                ChartDefinitionBuilder[] categoryMembers = chartDef.CategoryMembers;
                ChartDefinitionBuilder[] seriesMembers = chartDef.SeriesMembers;
                PlotComponent plot = new PlotComponent(this.Definition, body, this.Definition.Plots[index1], categoryMembers, seriesMembers, this.ExpressionEvaluator, this.RenderingContext);
                this.plots.Add((GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlot)plot);
            }
        }

        public override object GetService(System.Type serviceType)
        {
            // Only the exact Chart definition type is intercepted; all other types go to the base
            // service lookup.
            return serviceType == typeof(GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Chart) ? (object)this.Definition : base.GetService(serviceType);
        }

        /// <summary>
        /// The "as" cast gives null if the report item definition is not a chart.
        /// </summary>
        public GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Chart Definition => this.ReportItemDefinition as GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Chart;

        public GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IHeaderFooter Footer => this.footer ?? (this.footer = (GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IHeaderFooter)new HeaderFooterAdapter(this.Definition, false, this.Definition.Footer, this.ExpressionEvaluator, this.RenderingContext));

        public GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IHeaderFooter Header => this.header ?? (this.header = (GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IHeaderFooter)new HeaderFooterAdapter(this.Definition, true, this.Definition.Header, this.ExpressionEvaluator, this.RenderingContext));

        public GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.ChartPalette Palette => this.Definition.Palette;

        /// <summary>
        /// Each palette expression becomes a color string via EvaluatePaletteColor; when the
        /// definition has no custom palette the field stays null and the check repeats on every
        /// read.
        /// </summary>
        public string[] CustomPalette => this.customPalette ?? (this.customPalette = this.Definition.CustomPalette?.Select<GrapeCity.Enterprise.Data.Expressions.ExpressionInfo, string>(new Func<GrapeCity.Enterprise.Data.Expressions.ExpressionInfo, string>(this.EvaluatePaletteColor)).ToArray<string>());

        public GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlotArea PlotArea => this.plotArea ?? (this.plotArea = (GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlotArea)new PlotAreaAdapter(this.Definition, this.Definition.PlotArea, this.ExpressionEvaluator, this.RenderingContext));

        /// <summary>
        /// The list is wrapped afresh on each read, so the collection always reflects the current
        /// plots.
        /// </summary>
        public GrapeCity.ActiveReports.Extensibility.Rendering.Components.IItemCollection<GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlot> Plots => ((IList<GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlot>)this.plots).ToItemCollection<GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IPlot>();

        public System.Collections.Generic.IDictionary<string, GrapeCity.ActiveReports.Extensibility.Rendering.Components.IAction> Actions => this.actions;

        public override GrapeCity.ActiveReports.Extensibility.Rendering.Components.ChangeResult OnClick(GrapeCity.ActiveReports.Extensibility.Rendering.Components.IReportItem reportItem, int xPosition, int yPosition, string imageMapId, GrapeCity.ActiveReports.Extensibility.Rendering.Components.MouseButton button)
        {
            // With more than one theme, clicks are ignored before the image map id is even
            // checked.
            if (this.Program?.Services.ThemeCount > 1)
                return ChangeResult.None;
            if (imageMapId == null)
                throw new ArgumentNullException(nameof(imageMapId));
            GrapeCity.ActiveReports.Extensibility.Rendering.Components.IAction action;
            // A matching action is returned as a value change; an unknown id is only traced and
            // yields no change.
            if (this.Actions != null && this.Actions.TryGetValue(imageMapId, out action))
                return new ChangeResult(action, ChangeType.Value);
            Trace.TraceInformation("OnClick handler failed to locate data point, ignoring event");
            return ChangeResult.None;
        }

        public string AccessibleDescription => this.ExpressionEvaluator.Evaluate(this.Definition.AccessibleDescription)?.ToString();

        private string EvaluatePaletteColor(GrapeCity.Enterprise.Data.Expressions.ExpressionInfo expr)
        {
            object obj = this.ExpressionEvaluator.Evaluate(expr);
            // An evaluation error or null result falls back to "Silver", so every palette entry is
            // a usable color name.
            return !(obj is GrapeCity.Enterprise.Data.Expressions.Evaluation.VariantError) && obj != null ? obj.ToString() : "Silver";
        }
    }
}
