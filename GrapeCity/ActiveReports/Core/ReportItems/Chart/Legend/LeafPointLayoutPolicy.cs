/*
 * Chooses and drives layout for hierarchical plots whose view is a ChartContext2, excluding point
 * views that are not data points, keyless points below the first level and points with
 * non-positive values. It sizes each point by its data value, and one shared instance serves all
 * plots.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LeafPointLayoutPolicy : HierarchicalLayoutPolicyBase, IHierarchicalFilter, IInterfaceQueryable
    {
        /// <summary>
        /// True means the view is excluded. A depth-3 point with a null key is excluded, a depth-1
        /// point is kept when its value is above 0, and a value of 0 or less is excluded.
        /// </summary>
        public bool _shouldFilter(IHierarchicalPointView pointView)
        {
            if (!(pointView is DataPointView))
                return true;
            DataPointView realPointView = pointView as DataPointView;
            if (realPointView._depth() > 1 && realPointView._key() == null)
                return true;
            return GetDataValue(realPointView) <= 0;
        }

        /// <summary>
        /// Views that are not data points get a visual value of 0, consistent with their exclusion
        /// by _shouldFilter.
        /// </summary>
        public double _getLayoutVisualValue(IHierarchicalPointView pointView)
        {
            if (pointView is DataPointView)
            {
                DataPointView realPointView = pointView as DataPointView;
                return GetDataValue(realPointView);
            }
            return 0;
        }

        private double GetDataValue(DataPointView pointView)
        {
            return pointView._getDataValue();
        }

        /// <summary>
        /// Both type checks must pass. Otherwise it returns null so that the builder tries the next
        /// policy.
        /// </summary>
        public HierarchicalLayoutPolicyBase _buildHierarchicalPointViewLayoutPolicy(IPlotView context)
        {
            if (context is IHierarchicalDataView)
                if (context is ChartContext2)
                    return this;
            return null;
        }

        public IInterfaceQueryable queryInterface(string _interfaceType)
        {
            if (_interfaceType == ResourceStrings.LookupString("", 0xEECE) || _interfaceType == ResourceStrings.LookupString("", 0xED64))
                return this;
            return null;
        }

        /// <summary>
        /// The policy is stateless, so one instance is shared by every plot.
        /// </summary>
        public static readonly LeafPointLayoutPolicy _defaultPolicy = new LeafPointLayoutPolicy();
    }
}
