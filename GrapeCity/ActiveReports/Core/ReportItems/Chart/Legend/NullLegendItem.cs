/*
 * Placeholder legend item with a null encoding. It builds an EmptyLegendSource and overrides every
 * encoding-based query to return null, including the legend options. As a result, the base never
 * dereferences the encoding or consults the plot's option policy.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class NullLegendItem : EncodedLegendItemBase<ILabeledEncoding>
  {
    public NullLegendItem(IPlotDefinition plot) : base(plot, (LegendType)EmbeddedArrays.GetInt(0), (LegendVisualType)EmbeddedArrays.GetInt(0), null)
    {
    }
    public override ILegend _createDataModel()
    {
      return new EmptyLegendSource(this);
    }
    public override string _getTitle()
    {
      return null;
    }
    public override string _getFormat()
    {
      return null;
    }
    public override ISortOrder _getSortDefinition()
    {
      return null;
    }
    public override ILegendOptions _getLegendOption()
    {
      return null;
    }
    /// <summary>
    /// It never merges, not even with itself, because it skips the base identity check.
    /// </summary>
    public override bool _canMergeWith(ILegendItem item)
    {
      return false;
    }
  }
}
