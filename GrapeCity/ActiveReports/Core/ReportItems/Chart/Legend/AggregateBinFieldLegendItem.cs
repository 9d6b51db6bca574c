/*
 * Legend item for an aggregated bin-field encoding. It passes the encoding to the aggregate-field
 * base with the visual type at embedded index 1, always builds a ColorPlotLegendItem as its data
 * model, and merges only with items that pass the inherited checks and also expose a bin-field
 * legend encoding.
 */
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class AggregateBinFieldLegendItem : AggregateFieldLegendItemBase<IBinFieldEncoding>, IAggregateBinFieldLegendEncoding, IAggregateFieldLegendEncoding, ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
  {
    public AggregateBinFieldLegendItem(IPlotDefinition plot, LegendType type, IBinFieldEncoding definition) : base(plot, type, (LegendVisualType)EmbeddedArrays.GetInt(1), definition)
    {
    }
    public IBinFieldEncoding _getAggregateBinFieldLegendEncodingDefinition()
    {
      return _encodingDefinition;
    }
    public override ILegend _createDataModel()
    {
      return new ColorPlotLegendItem(this);
    }
    public override bool _canMergeWith(ILegendItem item)
    {
      if (!base._canMergeWith(item))
        return false;
      // This type test runs after the base has already confirmed that the aggregate, sort and
      // field definitions are equal.
      if (!(item is IAggregateBinFieldLegendEncoding))
        return false;
      return true;
    }
  }
}
