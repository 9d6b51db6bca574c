/*
 * Shared base for legend items backed by an aggregated data field. It exposes the encoding as a
 * DataLegendSource and decides whether two items can merge. A merge needs all of these: the
 * encoded-item base allows it, the other item also exposes an aggregate-field encoding, the
 * aggregates match, both sort definitions are null or equal, and the field definitions are equal.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal abstract class AggregateFieldLegendItemBase<TEncoding> : EncodedLegendItemBase<TEncoding>, IAggregateFieldLegendEncoding, ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider where TEncoding : DataLegendSource
  {
    public AggregateFieldLegendItemBase(IPlotDefinition plot, LegendType type, LegendVisualType visualType, TEncoding definition) : base(plot, type, visualType, definition)
    {
    }
    public DataLegendSource _getAggregateFieldLegendEncodingDefinition()
    {
      // The cast always succeeds because TEncoding is constrained to DataLegendSource.
      return (DataLegendSource)_encodingDefinition;
    }
    public override bool _canMergeWith(ILegendItem item)
    {
      if (!base._canMergeWith(item))
        return false;
      if (!(item is IAggregateFieldLegendEncoding))
        return false;
      DataLegendSource own = _getAggregateFieldLegendEncodingDefinition();
      DataLegendSource other = (item as IAggregateFieldLegendEncoding)._getAggregateFieldLegendEncodingDefinition();
      if (own._aggregate != other._aggregate)
        return false;
      // A sort definition set on only one side, in either direction, blocks a merge; equalsWith is
      // consulted only when both sides are set.
      if (own._sortDefinition == null && other._sortDefinition != null)
        return false;
      if (own._sortDefinition != null && other._sortDefinition == null)
        return false;
      if (own._sortDefinition != null && other._sortDefinition != null && !own._sortDefinition.equalsWith(other._sortDefinition))
        return false;
      // Field equality is checked last, after the aggregate and sort comparisons have passed.
      return own._getFieldDefinition().equalsWith(other._getFieldDefinition());
    }
  }
}
