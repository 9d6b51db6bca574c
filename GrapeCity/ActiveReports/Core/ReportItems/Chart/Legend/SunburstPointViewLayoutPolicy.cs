/*
 * Provides the sunburst's point-level policies. DefaultVisibilityPolicy shows a group point only
 * when its share of its parent's content rectangle reaches a minimum area. It measures that share
 * with the layout values supplied by the parent plot's layout policy.
 * SunburstPointViewLayoutPolicy supplies those values as each data point's summary value. It also
 * filters out points that are shallow, have no key, or have non-positive values.
 * SunburstPointViewHierarchicalPointGroupPlugin serves LegendDataModel legends by walking the
 * children of each related hierarchical plot view's root point.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.GrapeCityAPI;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultVisibilityPolicy : IPointVisibilityRule
    {

        public bool _shouldVisible(IPointView2 pv)
        {
            // Only GroupPointView instances are measured; every other point view is treated as
            // visible.
            if (pv is GroupPointView sbpv)
            {
                var hpv = sbpv._getParentPointView();
                if (hpv == null)
                {
                    // A point with no parent is the top of the hierarchy and is always shown.
                    return true;
                }
                var plotpv = hpv._getHierarchicalPlotView();
                var sbplpv = plotpv._getPointViewLayoutPolicy();
                var rect = hpv._calculateContentRectangle();
                var selfSpace = sbplpv._getLayoutVisualValue(sbpv);
                var parentSpace = sbplpv._getLayoutVisualValue(hpv);
                if (parentSpace == 0)
                {
                    // A parent with zero layout value would cause a division by zero, so its
                    // children are treated as not visible.
                    return false;
                }
                // Self area is the parent rectangle's area scaled by this point's share of the
                // parent's value. For example, a 100 by 50 rectangle with a parent value of 200
                // and a self value of 10 gives 5000 / 200 * 10 = 250, which is then compared with
                // _minArea.
                return rect.height * rect.width / (parentSpace) * selfSpace >= _minArea;
            }
            return true;
        }

        /// <summary>
        /// The minimum area threshold comes from the shared EmbeddedArrays table.
        /// </summary>
        readonly double _minArea = EmbeddedArrays.GetDouble(26);
    }

    internal class SunburstPointViewHierarchicalPointGroupPlugin : ILegendPointViewsProvider, IInterfaceQueryable, ILegendDataPointsPolicyProvider, IPluginInfo
    {

        public SunburstPointViewHierarchicalPointGroupPlugin()
        {
            name = "SunburstPointViewHierarchicalPointGroupPlugin";
            type = PluginType.PointViewCollection;
            priority = 0;
        }

        public ILegendPointViewsProvider _buildDataPointsPolicy(ILegend legend)
        {
            // This provider applies only to LegendDataModel legends and returns null for any other
            // legend type.
            if (legend is LegendDataModel)
            {
                return this;
            }
            return null;
        }

        public List<IPointView2> _getPointViews(IChartPlot root, ILegend owner)
        {
            var resuts = new List<IPointView2>();
            // The related plot views are found by the legend itself. Only those that implement
            // IHierarchicalDataView and have a root point view are walked.
            var rpes = owner._findRelatedPlotViews(root);
            foreach (var rpe in rpes)
            {
                if (rpe is IHierarchicalDataView psbrpv)
                {
                    var rpv = psbrpv._getRootPointView();
                    if (rpv != null)
                    {
                        foreach (var child in rpv._children)
                        {
                            resuts.Append(child);
                        }
                    }
                }
            }
            return resuts;
        }
        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }
        public IInterfaceQueryable queryInterface(string type)
        {
            if (type == PluginType._IGroupingByHierarchicalEncodingPointViewCollection || type == PluginType.PointViewCollection)
            {
                return this;
            }
            return null;
        }

        public static readonly SunburstPointViewHierarchicalPointGroupPlugin _defaultPlugin = new SunburstPointViewHierarchicalPointGroupPlugin();
    }

    internal class SunburstPointViewLayoutPolicy : HierarchicalLayoutPolicyBase, IHierarchicalFilter, IInterfaceQueryable, IPluginInfo
    {

        public SunburstPointViewLayoutPolicy()
        {
            name = "SunburstPointViewLayoutPolicy";
            type = PluginType.SunburstPointViewLayout;
            priority = EmbeddedArrays.GetDouble(1);
        }
        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }

        /// <summary>
        /// Returns true for items to be dropped. For example, a DataPointView at depth 2 with key
        /// "A" and a summary of 5 returns false and is kept. The same point with a summary of 0, or
        /// with a null key, returns true. Any point at depth 1 or less, and any item that is not a
        /// DataPointView, also returns true.
        /// </summary>
        public bool _shouldFilter(IHierarchicalPointView item)
        {
            if (item is DataPointView ca)
            {
                if (ca._depth() > 1)
                {
                    if (ca._key() == null)
                    {
                        return true;
                    }
                    if (_getDataSummaryValue(ca) <= 0)
                    {
                        return true;
                    }
                    return false;
                }
                return true;
            }
            return true;
        }
        /// <summary>
        /// A point that is not a DataPointView gets 0. When such a point is a parent,
        /// DefaultVisibilityPolicy hides all of its children.
        /// </summary>
        public double _getLayoutVisualValue(IHierarchicalPointView p)
        {
            if (p is DataPointView sp)
            {
                return _getDataSummaryValue(sp);
            }
            return 0;
        }
        double _getDataSummaryValue(DataPointView p)
        {
            return p._getDataSummaryValue();
        }
        public HierarchicalLayoutPolicyBase _buildHierarchicalPointViewLayoutPolicy(IPlotView root)
        {
            // The policy applies only when the root is both an IHierarchicalDataView and a
            // ChartContext2; for any other root it returns null.
            if (root is IHierarchicalDataView)
            {
                if (root is ChartContext2)
                {
                    return this;
                }
            }
            return null;
        }
        public IInterfaceQueryable queryInterface(string type)
        {
            // One instance answers to three interface types: the general point-view layout policy,
            // the sunburst-specific policy and the hierarchical filter.
            if (type == PluginType.PointViewLayoutPolicy || type == PluginType._ISunburstPlotPointViewLayoutPolicy || type == PluginType._IHierarchicalFilter)
            {
                return this;
            }
            return null;
        }

        public static readonly SunburstPointViewLayoutPolicy defaultPlugin = new SunburstPointViewLayoutPolicy();
    }
}
