/*
 * Lazily created singleton that resolves the treemap header policy from plugins. `ResolveOptions`
 * from the base resolver yields candidate header plugins with their options, and `CreateModel`
 * accepts only plugins implementing `ITreeMapHeaderPlugin`. The first plugin that builds a
 * non-null policy wins; otherwise the always-visible default policy is returned, so callers never
 * receive null.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TreeMapHeaderRegistry : PluginModelResolver<ITreeMapHeaderPlugin>
  {
    private static TreeMapHeaderRegistry instance;
    public const string _pluginType = "TreeMapHeaderPolicy";

    /// <summary>
    /// Synchronized locks on the type, so concurrent first calls create one instance. The instance
    /// starts with an empty plugin list under the "TreeMapHeaderPolicy" type.
    /// </summary>
    [MethodImpl(MethodImplOptions.Synchronized)]
    public static TreeMapHeaderRegistry _default()
    {
      if (TreeMapHeaderRegistry.instance == null)
        TreeMapHeaderRegistry.instance = new TreeMapHeaderRegistry((List<ITreeMapHeaderPlugin>) new System.Collections.Generic.List<ITreeMapHeaderPlugin>(), "TreeMapHeaderPolicy");
      return TreeMapHeaderRegistry.instance;
    }

    public TreeMapHeaderRegistry(
      List<ITreeMapHeaderPlugin> plugins,
      string type)
      : base(plugins, type)
    {
    }

    protected override ITreeMapHeaderPlugin CreateModel(
      IPluginInfo plugin)
    {
      // Returning null for non-matching plugins lets the base resolver skip them.
      if (!(plugin is ITreeMapHeaderPlugin))
        return (ITreeMapHeaderPlugin) null;
      return (ITreeMapHeaderPlugin) plugin;
    }

    public IHeaderPolicy _treeMapHeaderLayoutPolicy(
      List<IPlugin> plugins,
      PluginRegistry parameters = null)
    {
      // Iteration stops at the first non-null policy, so enumeration order decides which plugin
      // wins when several apply.
      using (List<OrderedOption<ITreeMapHeaderPlugin>>.Enumerator enumerator = this.ResolveOptions(plugins, parameters).GetEnumerator())
      {
        while (enumerator.MoveNext())
        {
            var current = enumerator.Current;
            var headerLayoutPolicy = current.Item._buildTreeMapHeaderPolicy(current.option);
            if (headerLayoutPolicy != null)
              return headerLayoutPolicy;
        }
      }
      return (IHeaderPolicy) DefaultHeaderPolicy._defaultPolicy;
    }
  }
}
