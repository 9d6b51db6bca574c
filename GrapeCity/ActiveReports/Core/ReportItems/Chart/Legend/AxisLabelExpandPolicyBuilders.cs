/*
 * Resolves which axis-label expand policy applies to an axis. A shared instance is created lazily
 * with an empty builder list and passes the plugin list to the base resolver's ResolveOptions.
 * Each resolved builder is asked in turn to build a policy for the axis, and the first non-null
 * result wins. When no builder produces one, the caller gets null and must handle the no-expansion
 * case.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class AxisLabelExpandPolicyBuilders : PluginModelResolver<IAxisLabelExpandPolicyBuilder>
  {
    private static AxisLabelExpandPolicyBuilders _instance;
    public const string _pluginType = "AxisLabelExpandPolicy";

    /// <summary>
    /// Synchronized on a static method locks on the type, so two threads cannot both see a null
    /// instance and create separate resolvers.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
    public static AxisLabelExpandPolicyBuilders defaultBuildInAxisLabelExpandPolicyBuilders()
    {
      if (AxisLabelExpandPolicyBuilders._instance == null)
        AxisLabelExpandPolicyBuilders._instance = new AxisLabelExpandPolicyBuilders(new List<IAxisLabelExpandPolicyBuilder>(), ResourceStrings.LookupString("demoAxisLabelExpandPolicy", 58448));
      return AxisLabelExpandPolicyBuilders._instance;
    }

    public AxisLabelExpandPolicyBuilders(List<IAxisLabelExpandPolicyBuilder> builders, string name)
      : base(builders, name)
    {
    }

    protected override IAxisLabelExpandPolicyBuilder CreateModel(IPluginInfo plugin)
    {
      // Only plugin entries that also implement the builder interface become models; every other
      // plugin maps to null.
      return plugin is IAxisLabelExpandPolicyBuilder ? plugin as IAxisLabelExpandPolicyBuilder : null;
    }

    public IAxisLabelExpandPolicy _axisLabelExpandPolicy(IAxisView axis, List<IPlugin> plugins, PluginRegistry registry = null)
    {
      foreach (OrderedOption<IAxisLabelExpandPolicyBuilder> option in this.ResolveOptions(plugins, registry))
      {
        IAxisLabelExpandPolicy policy = option.Item._buildAxisLabelExpandPolicy(axis, plugins);
        if (policy != null)
          return policy;
      }
      return null;
    }
  }
}
