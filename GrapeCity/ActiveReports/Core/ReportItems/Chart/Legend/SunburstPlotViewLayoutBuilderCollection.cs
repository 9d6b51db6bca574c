/*
 * Holds one shared collection of sunburst plot-view layout builders, which starts with a single
 * SunburstLayoutBuilder. _sunburstPlotViewLayout asks each builder that ResolveOptions yields for
 * a layout, in the order given, and returns the first non-null result. If every builder declines,
 * it throws ChartErrorException with _BuildPlotViewLayoutFailed.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SunburstPlotViewLayoutBuilderCollection: PluginModelResolver<ILayoutBuilder>
    {
        private static SunburstPlotViewLayoutBuilderCollection _singleton;

        public const string _pluginType = "SunburstPlotViewLayout";

        public static SunburstPlotViewLayoutBuilderCollection _defaultBuildInSunburstPlotViewLayoutBuilderCollection()
        {
            // Locking on the type object makes the lazy creation atomic, so concurrent first
            // callers all receive the same instance.
            lock (typeof(SunburstPlotViewLayoutBuilderCollection))
            {
                if (_singleton == null)
                {
                    _singleton = new SunburstPlotViewLayoutBuilderCollection(
                        new List<ILayoutBuilder>() { new SunburstLayoutBuilder() }, SunBurstPluginType._SunburstPlotViewLayoutBuilderCollection);
                }
                return _singleton;
            }
        }

        public SunburstPlotViewLayoutBuilderCollection(List<ILayoutBuilder> plugins, string type) : base(plugins, type) { }
        protected override ILayoutBuilder CreateModel(IPluginInfo i)
        {
            // A registered plugin is used directly as its own model when it implements
            // ILayoutBuilder; otherwise no model is produced for it.
            if (i is ILayoutBuilder sb)
            {
                return sb;
            }
            return null;
        }

        public PlotViewLayout _sunburstPlotViewLayout(ChartContext2 root, List<IPlugin> seriesDefinitions, PluginRegistry options = null)
        {
            foreach (var item in ResolveOptions(seriesDefinitions, options))
            {
                // A builder signals that it cannot handle the root by returning null, which moves
                // the loop on to the next candidate.
                var b = item.Item._buildPlotViewLayout(root, item.option);
                if (b != null)
                {
                    return b;
                }
            }
            throw new ChartErrorException(ErrorCode._BuildPlotViewLayoutFailed);
        }

    }
}
