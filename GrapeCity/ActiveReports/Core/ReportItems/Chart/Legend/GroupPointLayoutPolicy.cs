/*
 * Chooses and drives layout for hierarchical plots whose view is a GroupPointMarker, excluding
 * point views that are not group points, keyless groups below the first level and groups with
 * non-positive values. It sizes each group by its data value, and one shared instance serves all
 * plots.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class GroupPointLayoutPolicy : HierarchicalLayoutPolicyBase, IHierarchicalFilter, IInterfaceQueryable
    {
        /// <summary>
        /// True means the view is excluded. At depth 2 with a null key the view is excluded, at
        /// depth 1 with a null key it is kept if its value is positive, and a value of 0 or less is
        /// always excluded.
        /// </summary>
        public bool _shouldFilter(IHierarchicalPointView pointView)
        {
            if (!(pointView is GroupPointView))
                return true;
            GroupPointView realPointView = pointView as GroupPointView;
            if (realPointView._depth() > 1 && realPointView._key() == null)
                return true;
            return GetDataValue(realPointView) <= 0;
        }

        /// <summary>
        /// Non-group views get a visual value of 0, which matches their exclusion by _shouldFilter.
        /// </summary>
        public double _getLayoutVisualValue(IHierarchicalPointView pointView)
        {
            if (pointView is GroupPointView)
            {
                GroupPointView realPointView = pointView as GroupPointView;
                return GetDataValue(realPointView);
            }
            return 0;
        }

        private double GetDataValue(GroupPointView pointView)
        {
            return pointView._getDataValue();
        }

        /// <summary>
        /// Both checks must pass. Returning null lets the builder move on to the next candidate
        /// policy.
        /// </summary>
        public HierarchicalLayoutPolicyBase _buildHierarchicalPointViewLayoutPolicy(IPlotView context)
        {
            if (context is IHierarchicalDataView)
                if (context is GroupPointMarker)
                    return this;
            return null;
        }

        public IInterfaceQueryable queryInterface(string _interfaceType)
        {
            if (_interfaceType == ResourceStrings.LookupString(")&00 ...", 0xE0E2) || _interfaceType == ResourceStrings.LookupString("", 0xF3A5))
                return this;
            return null;
        }

        /// <summary>
        /// The policy holds no state, so this single instance can be shared.
        /// </summary>
        public static readonly GroupPointLayoutPolicy _defaultPolicy = new GroupPointLayoutPolicy();
    }
}
