/*
 * Legend item for a custom rule-based legend. It wraps an ILegendProvider with the legend and
 * visual types at embedded indices 0 and 1, and it builds a ChartLegendSource as its data model. A
 * merge requires the base checks, the same plot instance, a custom legend encoding on the other
 * item, matching sort definitions, and item lists that agree position by position on title and
 * rule type.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class CustomLegendItem : EncodedLegendItemBase<ILegendProvider>, ICustomLegendEncoding, ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider
  {
    public CustomLegendItem(IPlotDefinition plot, ILegendProvider definition) : base(plot, (LegendType)EmbeddedArrays.GetInt(0), (LegendVisualType)EmbeddedArrays.GetInt(1), definition)
    {
    }
    public ILegendProvider _getCustomLegendEncodingDefinition()
    {
      return _encodingDefinition;
    }
    public override ILegend _createDataModel()
    {
      return new ChartLegendSource(this);
    }
    public override bool _canMergeWith(ILegendItem item)
    {
      if (!base._canMergeWith(item))
        return false;
      // This is a reference comparison, so custom legends from different plots never merge, even
      // when their rules are identical.
      if ((object)layout != (object)item._getPlotDefinition())
        return false;
      if (!(item is ICustomLegendEncoding))
        return false;
      ILegendProvider own = _getCustomLegendEncodingDefinition();
      ILegendProvider other = (item as ICustomLegendEncoding)._getCustomLegendEncodingDefinition();
      if (own._sortDefinition == null && other._sortDefinition != null)
        return false;
      if (own._sortDefinition != null && other._sortDefinition == null)
        return false;
      if (own._sortDefinition != null && other._sortDefinition != null && !own._sortDefinition.equalsWith(other._sortDefinition))
        return false;
      if (own._getCustomLegendItems().Count != other._getCustomLegendItems().Count)
        return false;
      // The flag starts false, so two empty item lists are reported as not mergeable even though
      // their counts match.
      bool matches = false;
      for (int i = 0; i < own._getCustomLegendItems().Count; i += 1)
      {
        // Titles and rule types are compared with string equality at each index, so the same items
        // in another order block the merge. For example, [A,B] against [B,A] fails at index 0.
        if (ArrayExtensions.Get<IRuleItem>(own._getCustomLegendItems(), i).title == ArrayExtensions.Get<IRuleItem>(other._getCustomLegendItems(), i).title)
        {
          if (ArrayExtensions.Get<IRuleItem>(own._getCustomLegendItems(), i).ruleType == ArrayExtensions.Get<IRuleItem>(other._getCustomLegendItems(), i).ruleType)
          {
            matches = true;
            continue;
          }
        }
        matches = false;
        break;
      }
      return matches;
    }
  }
}
