/*
 * Number-field legend item whose legend and visual types are both fixed at embedded index 1. It
 * always builds a ColorPlotLegendItem, which bypasses the inherited choice between color, gradient
 * and symbol models.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class FixedNumberFieldLegendItem : AggregateNumberFieldLegendItemBase, IFixedNumberFieldLegendEncoding, IAggregateNumberFieldLegendEncoding, IAggregateFieldLegendEncoding, ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
  {
    public FixedNumberFieldLegendItem(IPlotDefinition plot, INumberFieldEncoding definition) : base(plot, (LegendType)EmbeddedArrays.GetInt(1), (LegendVisualType)EmbeddedArrays.GetInt(1), definition)
    {
    }
    public override ILegend _createDataModel()
    {
      return new ColorPlotLegendItem(this);
    }
    public override bool _canMergeWith(ILegendItem item)
    {
      if (!base._canMergeWith(item))
        return false;
      // Besides the inherited checks, the other item's legend type must equal the value this
      // constructor uses.
      if ((int)item._legendType != EmbeddedArrays.GetInt(1))
        return false;
      return true;
    }
  }
}
