/*
 * Registry of legend-definition builder plugins built on PluginModelResolver. A lazily created
 * process-wide instance starts with an empty builder list, and each lookup asks the resolved
 * builders in turn for a legend definition.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class LegendDefinitionBuilderRegistry : PluginModelResolver<ILegendDefinitionBuilder>
  {
    private static LegendDefinitionBuilderRegistry instance;
    public const string _pluginType = "LegendDefinitionBuilder";
    /// <summary>
    /// Synchronized serializes calls, so concurrent first calls create only one instance.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
    public static LegendDefinitionBuilderRegistry _buildInEncodingLegendDefinitionBuilders()
    {
      if (instance == null)
        instance = new LegendDefinitionBuilderRegistry(new List<ILegendDefinitionBuilder>(), ResourceStrings.LookupString("", 62924));
      return instance;
    }
    public LegendDefinitionBuilderRegistry(List<ILegendDefinitionBuilder> builders, string name) : base(builders, name)
    {
    }
    protected override ILegendDefinitionBuilder CreateModel(IPluginInfo plugin)
    {
      // Plugins that are not ILegendDefinitionBuilder produce a null model.
      if (plugin is ILegendDefinitionBuilder)
        return plugin as ILegendDefinitionBuilder;
      return null;
    }
    public ILegendDefinition2 _findEncodingLegendDefinition(IPlotDefinition plot, IFieldRef field, List<IPlugin> plugins, PluginRegistry registry)
    {
      // The first non-null definition wins, so the order from ResolveOptions decides priority.
      // Null is returned when every builder declines or none resolve.
      foreach (var entry in ResolveOptions(plugins, registry))
      {
        ILegendDefinition2 definition;
        if ((definition = entry.Item._buildLegendDefinition(plot, field, entry.option)) != null)
          return definition;
      }
      return null;
    }
  }
}
