/*
 * Number-field legend item whose legend and visual types come from the caller. It repeats the
 * inherited model choice and lets legend options with a disabled gradient replace the gradient
 * visual type.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class NumberFieldLegendItem : AggregateNumberFieldLegendItemBase
  {
    public NumberFieldLegendItem(IPlotDefinition plot, LegendType type, LegendVisualType visualType, INumberFieldEncoding definition) : base(plot, type, visualType, definition)
    {
    }
    public override ILegend _createDataModel()
    {
      ILegendOptions legendOption = _getLegendOption();
      if (legendOption != null && legendOption.ranges != null)
        return new ColorPlotLegendItem(this);
      if ((int)_getVisualType() == EmbeddedArrays.GetInt(2))
        return new GradientLegendItem(this);
      return new SymbolIteratorLegendItem(this);
    }
    /// <summary>
    /// Only the visual type at embedded index 2 can change. With gradient options present and
    /// gradient.enabled false, it becomes the type at index 1; otherwise the stored type is
    /// returned. Because _createDataModel and merging call this method, disabling the gradient
    /// yields a SymbolIteratorLegendItem instead of a GradientLegendItem.
    /// </summary>
    public override LegendVisualType _getVisualType()
    {
      LegendVisualType visualType = base._getVisualType();
      ILegendOptions legendOption = _getLegendOption();
      if ((int)visualType != EmbeddedArrays.GetInt(2))
        return visualType;
      if (legendOption == null || legendOption.gradient == null)
        return visualType;
      if (!legendOption.gradient.enabled)
        return (LegendVisualType)EmbeddedArrays.GetInt(1);
      return visualType;
    }
  }
}
