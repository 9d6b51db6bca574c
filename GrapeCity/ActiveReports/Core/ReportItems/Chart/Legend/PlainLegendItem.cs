/*
 * Aggregate-field legend item over a plain DataLegendSource with the visual type at embedded index
 * 1. It builds a SymbolIteratorLegendItem for three legend types only.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class PlainLegendItem : AggregateFieldLegendItemBase<DataLegendSource>
  {
    public PlainLegendItem(IPlotDefinition plot, LegendType type, DataLegendSource definition) : base(plot, type, (LegendVisualType)EmbeddedArrays.GetInt(1), definition)
    {
    }
    public override ILegend _createDataModel()
    {
      // Legend type zero and the types at embedded indices 2 and 19 share one model. Any other
      // legend type returns null, so callers must handle a missing data model.
      if ((int)_legendType == 0)
        return new SymbolIteratorLegendItem(this);
      if ((int)_legendType == EmbeddedArrays.GetInt(2))
        return new SymbolIteratorLegendItem(this);
      if ((int)_legendType == EmbeddedArrays.GetInt(19))
        return new SymbolIteratorLegendItem(this);
      return null;
    }
  }
}
