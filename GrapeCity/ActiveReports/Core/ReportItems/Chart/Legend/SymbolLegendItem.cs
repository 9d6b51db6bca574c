/*
 * Standalone legend item that carries a symbol view factory instead of an encoding. Its legend
 * type is fixed at construction from embedded index 14, its visual type comes from embedded index
 * 1, and its title, format and sort are all null. Legend options are looked up lazily through the
 * plot's pick policy and cached, with a fallback to empty options, as in EncodedLegendItemBase.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class SymbolLegendItem : ChartElementBase<IPlotDefinition>, ILegendSymbolProvider, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
  {
    private ILegendOptions legendOption;
    private ILegendSymbolViewFactory legendSymbolViewBuilder;
    private LegendType legendType;
    public SymbolLegendItem(IPlotDefinition plot, ILegendSymbolViewFactory symbolViewBuilder) : base(plot)
    {
      _legendSymbolViewBuilder = symbolViewBuilder;
      _legendType = (LegendType)EmbeddedArrays.GetInt(14);
    }
    public ILegendSymbolViewFactory _legendSymbolViewBuilder { get { return legendSymbolViewBuilder; } private set { legendSymbolViewBuilder = value; } }

    public LegendType _legendType { get { return legendType; } private set { legendType = value; } }

    public LegendVisualType _getVisualType()
    {
      return (LegendVisualType)EmbeddedArrays.GetInt(1);
    }
    public string _getTitle()
    {
      return null;
    }
    public string _getFormat()
    {
      return null;
    }
    public ISortOrder _getSortDefinition()
    {
      return null;
    }
    public ILegendOptions _getLegendOption()
    {
      if (legendOption == null)
      {
        legendOption = layout._getLegendOptionPickPolicy()._findLegendOption(layout, _legendType);
        if (legendOption == null)
          legendOption = new LegendOptions(default(JsonElement?), default(bool?));
      }
      return legendOption;
    }
    /// <summary>
    /// It never merges, not even with itself.
    /// </summary>
    public bool _canMergeWith(ILegendItem item)
    {
      return false;
    }
    public IPlotDefinition _getPlotDefinition()
    {
      return layout;
    }
  }
}
