/*
 * Gathers the point views a legend shows for a chart plot. _buildDataPointsPolicy hands back this
 * plugin as the provider only for legends that host definitions or overlay definitions.
 * _getPointViews then asks the legend for the plot views related to the plot. A hierarchical view
 * adds only its root's direct children, while any other view adds all of its point views.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataPointsPlugin : ILegendPointViewsProvider, IInterfaceQueryable, ILegendDataPointsPolicyProvider, IPluginInfo
    {
        public DataPointsPlugin()
        {
            name = ResourceStrings.LookupString("\u0003$'&4/\n()*,/'\u001f", 63502);
            priority = 0;
            type = ResourceStrings.LookupString("\t-16j", 60151);
        }

        public ILegendPointViewsProvider _buildDataPointsPolicy(ILegend viewBehavior)
        {
            if (viewBehavior is ILegendDefinitionHost || viewBehavior is IOverlayLegendDefinitions)
            {
                return this;
            }
            return null;
        }

        /// <summary>
        /// Result order follows plotViews and, within each, the children or point views. Deeper
        /// hierarchy levels are left out. For a root R with children A and B, each having children
        /// of their own, only A and B are added. A hierarchical view with no root adds nothing.
        /// </summary>
        public List<IPointView2> _getPointViews(IChartPlot indexRange, ILegend viewBehavior)
        {
            List<IPointView2> rst = new List<IPointView2>();
            // get plotViews from viewBehavior
            var plotViews = viewBehavior._findRelatedPlotViews(indexRange);
            foreach (var plotView in plotViews)
            {
                if (plotView is IHierarchicalDataView)
                {
                    var rootPointView = (plotView as IHierarchicalDataView)._getRootPointView();
                    if (rootPointView != null)
                    {
                        foreach (var pointView in rootPointView._children)
                        {
                            ArrayExtensions.Append(rst, new IPointView2[] { pointView });
                        }
                    }
                }
                else ArrayExtensions.Append(rst, ArrayExtensions.toArray<IPointView2>(plotView._getPointViews()));
            }

            return rst;
        }

        public IInterfaceQueryable queryInterface(string iface)
        {
            // Three names yield this plugin; any other name returns null.
            if (iface == ResourceStrings.LookupString("\u0003$47+\f%\u001e3!0,\u001f", 61882)
                || iface == ResourceStrings.LookupString("8 \u000e)", 61797)
                || iface == ResourceStrings.LookupString("\u001f\u0013\u0016\u0010\u0013\u001b", 61173)
            )
            {
                return this;
            }
            return null;
        }

        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }
    }
}
