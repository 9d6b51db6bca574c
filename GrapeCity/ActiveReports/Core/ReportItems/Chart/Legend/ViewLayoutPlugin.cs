/*
 * Resolves view layout builders from plugins and asks each, in the order ResolveOptions returns
 * them, to build a layout for a chart element; the first non-null layout wins.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class ViewLayoutPlugin : PluginModelResolver<IViewLayoutBuilder>
  {
    public const string _pluginType = "ViewLayout";

    public ViewLayoutPlugin(List<IViewLayoutBuilder> builders, string name)
      : base(builders, name)
    {
    }

    protected override IViewLayoutBuilder CreateModel(IPluginInfo plugin)
    {
      // Plugins that do not implement IViewLayoutBuilder map to null.
      if (plugin is IViewLayoutBuilder)
        return plugin as IViewLayoutBuilder;
      return null;
    }

    public IInterfaceQueryable _viewLayout(IChartElement3 element, List<IPlugin> plugins, PluginRegistry registry = null)
    {
      using (List<OrderedOption<IViewLayoutBuilder>>.Enumerator enumerator = this.ResolveOptions(plugins, registry).GetEnumerator())
      {
        while (enumerator.MoveNext())
        {
          // Stops at the first builder that returns a layout; null is returned when every builder
          // declines or none resolve.
          IInterfaceQueryable layout = enumerator.Current.Item.buildViewLayout(element);
          if (layout != null)
            return layout;
        }
      }
      return null;
    }
  }
}
