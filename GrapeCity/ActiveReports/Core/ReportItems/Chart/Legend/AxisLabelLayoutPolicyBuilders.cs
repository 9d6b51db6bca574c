/*
 * Picks the axis-label layout policy for an axis from plugin-supplied builders. The shared
 * instance is created lazily and seeded with the default layout policy, which is its own builder
 * and returns itself for any axis. Candidates yielded by ResolveOptions are tried in order, and
 * the first non-null policy is returned. Null comes back only when no candidate builds one.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class AxisLabelLayoutPolicyBuilders : PluginModelResolver<IAxisLabelLayoutPolicyBuilder>
  {
    private static AxisLabelLayoutPolicyBuilders _instance;
    public const string _pluginType = "AxisLabelLayoutPolicy";

    /// <summary>
    /// Locking on the type keeps concurrent first calls from creating two seeded instances.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
    public static AxisLabelLayoutPolicyBuilders defaultBuildInAxisLabelLayoutPolicyBuilders()
    {
      if (AxisLabelLayoutPolicyBuilders._instance == null)
        AxisLabelLayoutPolicyBuilders._instance = new AxisLabelLayoutPolicyBuilders(new List<IAxisLabelLayoutPolicyBuilder>()
        {
          DefaultAxisLabelLayoutPolicy.defaultAxisLabelLayoutPolicy
        }, ResourceStrings.LookupString("demoAxisLabelDisplayPolicy", 61457));
      return AxisLabelLayoutPolicyBuilders._instance;
    }

    public AxisLabelLayoutPolicyBuilders(List<IAxisLabelLayoutPolicyBuilder> builders, string name)
      : base(builders, name)
    {
    }

    protected override IAxisLabelLayoutPolicyBuilder CreateModel(IPluginInfo plugin)
    {
      return plugin is IAxisLabelLayoutPolicyBuilder ? plugin as IAxisLabelLayoutPolicyBuilder : null;
    }

    /// <summary>
    /// The plugins list goes to the resolver and also to each builder, so a builder can decide by
    /// finding matching entries in it.
    /// </summary>
    public IAxisLabelLayoutPolicy _axisLabelLayoutPolicy(IAxisView axis, List<IPlugin> plugins, PluginRegistry registry = null)
    {
      foreach (OrderedOption<IAxisLabelLayoutPolicyBuilder> option in this.ResolveOptions(plugins, registry))
      {
        IAxisLabelLayoutPolicy policy = option.Item._buildAxisLabelLayoutPolicy(axis, plugins);
        if (policy != null)
          return policy;
      }
      return null;
    }
  }
}
