/*
 * Base for legend items driven by an aggregated number field. It exposes the number encoding and
 * chooses which legend data model to build from the legend options and the visual type.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal abstract class AggregateNumberFieldLegendItemBase : AggregateFieldLegendItemBase<INumberFieldEncoding>, IAggregateNumberFieldLegendEncoding, IAggregateFieldLegendEncoding, ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
  {
    public AggregateNumberFieldLegendItemBase(IPlotDefinition plot, LegendType type, LegendVisualType visualType, INumberFieldEncoding definition) : base(plot, type, visualType, definition)
    {
    }
    public INumberFieldEncoding _getAggregateNumberFieldLegendEncodingDefinition()
    {
      return _encodingDefinition;
    }
    public override ILegend _createDataModel()
    {
      // The order of choice is: options with ranges give a ColorPlotLegendItem; otherwise the
      // visual type at embedded index 2 gives a GradientLegendItem; anything else gives a
      // SymbolIteratorLegendItem.
      ILegendOptions legendOption = _getLegendOption();
      // The inherited _getLegendOption substitutes empty LegendOptions when none is found, so this
      // null check matters only for overrides.
      if (legendOption != null)
      {
        if (legendOption.ranges != null)
          return new ColorPlotLegendItem(this);
      }
      if ((int)_getVisualType() == EmbeddedArrays.GetInt(2))
        return new GradientLegendItem(this);
      return new SymbolIteratorLegendItem(this);
    }
  }
}
