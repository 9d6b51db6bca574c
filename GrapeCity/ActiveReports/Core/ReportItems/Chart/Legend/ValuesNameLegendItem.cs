/*
 * Legend item for the value names of an aggregate encoding, with the legend and visual types at
 * embedded indices 0 and 1. It builds a CartesianLegendSource and merges only with
 * ILegendValuesDefinition items on the same plot instance.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class ValuesNameLegendItem : EncodedLegendItemBase<IAggregateEncoding>, ILegendValuesDefinition, ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
  {
    public ValuesNameLegendItem(IPlotDefinition plot, IAggregateEncoding definition) : base(plot, (LegendType)EmbeddedArrays.GetInt(0), (LegendVisualType)EmbeddedArrays.GetInt(1), definition)
    {
    }
    public IAggregateEncoding _getValuesNameLegendEncodingDefinition()
    {
      return _encodingDefinition;
    }
    public override ILegend _createDataModel()
    {
      return new CartesianLegendSource(this);
    }
    public override bool _canMergeWith(ILegendItem item)
    {
      if (!base._canMergeWith(item))
        return false;
      // Unlike the aggregate-field items, the encoding contents are not compared here; plot
      // identity and the interface check are enough.
      if ((object)layout != (object)item._getPlotDefinition())
        return false;
      if (!(item is ILegendValuesDefinition))
        return false;
      return true;
    }
  }
}
