/*
 * Plugin that decides which hierarchical group point views are kept for layout and sizes each kept
 * view by its data summary value. A plot asks `_buildHierarchicalPointViewLayoutPolicy` for a
 * policy, and this plugin returns itself only for views it supports. The layout then calls
 * `_shouldFilter` to drop views and `_getLayoutVisualValue` to weight the views that remain.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class HierarchicalDataPlugin : HierarchicalLayoutPolicyBase, IHierarchicalFilter, IInterfaceQueryable, IPluginInfo
  {
    public static readonly HierarchicalDataPlugin defaultPlugin = new HierarchicalDataPlugin();

    public HierarchicalDataPlugin()
    {
      this.name = "display-point-views";
      this.priority = 50.0;
      this.type = "JustificationHierarchicalPointViewLayoutPolicy";
    }

    public string name { get; private set; }

    public string type { get; private set; }

    public double priority { get; private set; }

    /// <summary>
    /// Returns true to drop a view. Anything that is not a `GroupPointView` is dropped, as is a
    /// group with a null key below depth 1. Any other group is dropped when its summary is zero or
    /// negative; for example, a summary of 0.0 is dropped and 3.5 is kept.
    /// </summary>
    public bool _shouldFilter(IHierarchicalPointView context)
    {
      if (!(context is GroupPointView groupPointView) || groupPointView._key() == null && groupPointView._depth() > 1)
        return true;
      return this.GetDataSummaryValue(groupPointView) <= 0.0;
    }

    /// <summary>
    /// Non-group views get a weight of 0, which matches `_shouldFilter` dropping them.
    /// </summary>
    public double _getLayoutVisualValue(IHierarchicalPointView context)
    {
      if (context is GroupPointView groupPointView)
        return this.GetDataSummaryValue(groupPointView);
      return 0.0;
    }

    private double GetDataSummaryValue(GroupPointView groupPointView)
    {
      return groupPointView._getDataSummaryValue();
    }

    /// <summary>
    /// The model must be both an `IHierarchicalDataView` and a `GroupPointMarker`, otherwise null
    /// is returned, meaning no policy.
    /// </summary>
    public HierarchicalLayoutPolicyBase _buildHierarchicalPointViewLayoutPolicy(
      IPlotView layoutModel)
    {
      if (!(layoutModel is IHierarchicalDataView))
        return (HierarchicalLayoutPolicyBase) null;
      if (!(layoutModel is GroupPointMarker))
        return (HierarchicalLayoutPolicyBase) null;
      return (HierarchicalLayoutPolicyBase) this;
    }

    /// <summary>
    /// `!(type != x)` is an ordinal equality test; the three listed names resolve to this instance
    /// and any other name gives null.
    /// </summary>
    public IInterfaceQueryable queryInterface(string type)
    {
      if (!(type != "PointViewPolicy"))
        return (IInterfaceQueryable) this;
      if (!(type != "PointViewLayoutPolicy"))
        return (IInterfaceQueryable) this;
      if (!(type != "SummaryLayoutConfigOption"))
        return (IInterfaceQueryable) this;
      return (IInterfaceQueryable) null;
    }
  }
}
