/*
 * Encoding that carries the filtered rule items of a custom legend together with a label and sort
 * definition, passing null as the third base argument. The list reference is stored as given and
 * returned by _getCustomLegendItems.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class CustomLegendEncodingDefinition : EncodingBase, ILegendProvider, ILabeledEncoding, EncodingDefinition
  {
    private readonly List<IRuleItem> customLegendItems;
    public CustomLegendEncodingDefinition(List<IRuleItem> items, string label, ISortOrder sortDefinition) : base(label, sortDefinition, null)
    {
      customLegendItems = items;
    }
    public List<IRuleItem> _getCustomLegendItems()
    {
      return customLegendItems;
    }
  }
}
