/*
 * Plugin entry that builds treemap plot definitions. `_buildPlotDefinition` acts only on configs
 * whose type is exactly "treemap". It looks up the data schema named by the config's data and
 * wraps it in a `TreeMapPlot`.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TreeMapPlotPlugin : IPlotDefinitionBuilder, IInterfaceQueryable, IPluginInfo
  {
    public static readonly TreeMapPlotPlugin _defaultPlugin = new TreeMapPlotPlugin();

    public TreeMapPlotPlugin()
    {
      this.name = "treemap-plot-definition-builder";
      this.type = "TreeMap";
      this.priority = 0.0;
    }

    public IPlotDefinition _buildPlotDefinition(
      ICoordinateLayoutDefinition plotConfig,
      PlotConfig3 configOption,
      IPlotCoordinateSystems context)
    {
      // The comparison is case-sensitive, so "TreeMap" (this plugin's own type name) would not
      // match here. Returning null lets other builders try.
      if (!(configOption.type == "treemap"))
        return (IPlotDefinition) null;
      IDataSchema schema = plotConfig._findDataSchema(configOption.data);
      return (IPlotDefinition) new TreeMapPlot<ICoordinateLayoutDefinition>(plotConfig, schema, configOption);
    }

    public string name { get; private set; }

    public string type { get; private set; }

    public double priority { get; private set; }

    /// <summary>
    /// Two builder-entry names resolve to this instance; any other name yields null.
    /// </summary>
    public IInterfaceQueryable queryInterface(string type)
    {
      if (!(type != "plot-builder-entry"))
        return (IInterfaceQueryable) this;
      if (!(type != "PlotDefinitionBuilderEntry"))
        return (IInterfaceQueryable) this;
      return (IInterfaceQueryable) null;
    }
  }
}
