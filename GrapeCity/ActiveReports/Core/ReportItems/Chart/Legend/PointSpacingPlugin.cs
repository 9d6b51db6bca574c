/*
 * Supplies a donut spacing layout as a plugin. _buildPointSpacePolicy returns a DonutShapeLayout
 * for hierarchical views that are GroupPointMarker instances, or for bar plot views whose _isPie
 * is true, and null for every other view. The layout's options come from the plugin's arguments:
 * they are used directly when they are already DonutOptions and wrapped in SpacingOptions
 * otherwise.
 */
using static GrapeCity.Core.Ext.ExtFunctions;
using GrapeCity.DataVisualization.Rdd;
using GrapeCity.DataVisualization.Core.Embeded.GrapeCity.Ccl.T4CS.IL;
using GrapeCity.DataVisualization.Core;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Cartesian;
using GrapeCity.DataVisualization.Chart.CoreDefs;
using GrapeCity.DataVisualization.Chart.CoreDefs.ConfigOption;
using GrapeCity.DataVisualization.Chart.CoreDefs.Data;
using GrapeCity.DataVisualization.Chart.CoreDefs.DataView;
using GrapeCity.DataVisualization.Chart.CoreDefs.StyleDef;
using System.Collections.Immutable;
using GrapeCity.DataVisualization.Rdd.Ext;
using GrapeCity.DataVisualization.Core.Embeded.GrapeCity.Ccl.T4CS.IL.Ext;
using GrapeCity.DataVisualization.Chart.Geo;
using GrapeCity.DataVisualization.Chart.Complex.PlotArea;
using GrapeCity.DataVisualization.Chart.Complex;
using GrapeCity.DataVisualization.Core.Ext;
using GrapeCity.VsTool.DataVis.Common;
using GrapeCity.VsTool.DataVis.Common.SerDe;
using GrapeCity.DataVisualization.Core.Embeded.GrapeCity.CCL.DataException;
using GrapeCity.DataVisualization.Rdd.Embeded.GrapeCity.CCL.DataTable;
using GrapeCity.DataVisualization.Rdd.Embeded.GrapeCity.CCL.DataTable.Basal;
using GrapeCity.DataVisualization.Rdd.Embeded.GrapeCity.CCL.DataTable.Basal.Constants;
using LinqExtFunctions = GrapeCity.DataVisualization.Rdd.LinqExtFunctions;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointSpacingPlugin : IPointSpacePolicyProvider, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>
        /// Shared instance whose properties are set only in the constructor.
        /// </summary>
        public static readonly PointSpacingPlugin _defaultPlugin = new PointSpacingPlugin();

        public PointSpacingPlugin()
        {
            name =
                "";
            this.type =
                        "";
            this.priority = 000;
        }

        public IDonutGeometry _buildPointSpacePolicy(IPlotView scope, IPlugin option)
        {
            // A hierarchical view that is not a GroupPointMarker returns null without reaching the
            // pie check.
            if (scope is IHierarchicalDataView)
            {
                if ((scope as IHierarchicalDataView) is GroupPointMarker)
                {
                    return new DonutShapeLayout(BuildSpacingOptions(option));
                }
            }
            else if ((scope is BarPlotView) && (scope as BarPlotView)._isPie())
            {
                return new DonutShapeLayout(BuildSpacingOptions(option));
            }
            return null;
        }

        public string name      { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }
        /// <summary>
        /// Returns this instance for the interface names it recognises, otherwise null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string x)
        {
            if ((x == "") || (x == ""))
            {
                return this;
            }
            return null;
        }


        /// <summary>
        /// A null option or null arguments give null options for the layout.
        /// </summary>
        private DonutOptions BuildSpacingOptions(IPlugin option)
        {
            if (option != null && option.arguments != null)
            {
                var argument = option.arguments;
                if (argument is DonutOptions)
                {
                    return argument as DonutOptions;
                }
                // Strict mode is carried over only when the arguments implement IStrictModeOption;
                // otherwise it is null.
                return new SpacingOptions(argument.option(), argument is IStrictModeOption ? (argument as IStrictModeOption)._strictMode : null);
            }
            return null;
        }
    }
}
