/*
 * Visibility rule that hides hierarchical data points with no key below the top level. It is
 * offered only to plot views that are both hierarchical and a `ChartContext2`, and it returns
 * itself as the rule.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class PointVisibilityPlugin : IPointVisibilityRule, IPointVisibilityBuilder, IInterfaceQueryable, IPluginInfo
  {
    public PointVisibilityPlugin()
    {
      this.name = "display-point-views";
      this.priority = 0.0;
      this.type = "patterns";
    }

    /// <summary>
    /// Only a `DataPointView` can be hidden, and only when its key is null and its depth exceeds 1;
    /// for example, depth 2 with a null key is hidden, while depth 1 with a null key is shown.
    /// </summary>
    public bool _shouldVisible(IPointView2 context)
    {
      return !(context is DataPointView pointView) || pointView._key() != null || pointView._depth() <= 1;
    }

    public IPointVisibilityRule _buildPointVisibilityPolicy(IPlotView plotView)
    {
      if (!(plotView is IHierarchicalDataView) || !(plotView is ChartContext2))
        return (IPointVisibilityRule) null;
      return (IPointVisibilityRule) this;
    }

    public string name { get; private set; }

    public string type { get; private set; }

    public double priority { get; private set; }

    /// <summary>
    /// Two interface names resolve to this instance; any other name yields null.
    /// </summary>
    public IInterfaceQueryable queryInterface(string type)
    {
      if (!(type != "PointViewPolicy"))
        return (IInterfaceQueryable) this;
      if (!(type != "SummaryLayoutConfigOption"))
        return (IInterfaceQueryable) this;
      return (IInterfaceQueryable) null;
    }

    public static readonly PointVisibilityPlugin _defaultPlugin = new PointVisibilityPlugin();
  }
}
