/*
 * Chooses the grid-line display policy from plugin-supplied builders. The shared instance is
 * created lazily with no builders, so its candidates are whatever ResolveOptions yields for the
 * given plugins and registry. Each candidate builds a policy with no arguments, and the first
 * non-null one is used.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class GridLineDisplayPolicyBuilders : PluginModelResolver<IGridLineDisplayPolicyBuilder>
  {
    private static GridLineDisplayPolicyBuilders _instance;
    public const string _pluginType = "GridLineDisplayPolicyBuilder";

    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
    public static GridLineDisplayPolicyBuilders _defaultBuildInGridLineDisplayPolicyBuilders()
    {
      if (GridLineDisplayPolicyBuilders._instance == null)
        GridLineDisplayPolicyBuilders._instance = new GridLineDisplayPolicyBuilders(new List<IGridLineDisplayPolicyBuilder>(), ResourceStrings.LookupString("demoGridLineDisplayPolicy", 61727));
      return GridLineDisplayPolicyBuilders._instance;
    }

    public GridLineDisplayPolicyBuilders(List<IGridLineDisplayPolicyBuilder> builders, string name)
      : base(builders, name)
    {
    }

    /// <summary>
    /// Plugins that are not grid-line builders map to null.
    /// </summary>
    protected override IGridLineDisplayPolicyBuilder CreateModel(IPluginInfo plugin)
    {
      return plugin is IGridLineDisplayPolicyBuilder ? plugin as IGridLineDisplayPolicyBuilder : null;
    }

    public IGridLineDisplayPolicy _gridLineDisplayPolicy(List<IPlugin> plugins, PluginRegistry registry)
    {
      foreach (OrderedOption<IGridLineDisplayPolicyBuilder> option in this.ResolveOptions(plugins, registry))
      {
        IGridLineDisplayPolicy policy = option.Item._buildGridLineDisplayPolicy();
        if (policy != null)
          return policy;
      }
      // Falling back to the shared default means this method never returns null, unlike the
      // axis-label resolvers.
      return DefaultGridLineDisplayPolicy._defaultGridLineDisplayPolicy;
    }
  }
}
