/*
 * Abstract base for plugins that turn a plot and a field into a legend definition. It maps field
 * kinds to legend types and answers one interface query.
 */
using System;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal abstract class LegendDefinitionBuilder : ILegendDefinitionBuilder, IInterfaceQueryable
  {
    public abstract ILegendDefinition2 _buildLegendDefinition(IPlotDefinition plot, IFieldRef field, IPlugin plugin);
    /// <summary>
    /// The tests run in order and the first match wins, so a field that implements several of these
    /// interfaces gets the type of the earliest one. For example, a field that is both IRangeGroup
    /// and IAggregateOptions resolves to embedded index 0. An unmatched field yields null, which
    /// CustomLegendDefinitionBuilder treats as no legend.
    /// </summary>
    protected Nullable<LegendType> ResolveLegendType(IFieldRef field)
    {
      if (field is IRangeGroup)
        return new Nullable<LegendType>((LegendType)EmbeddedArrays.GetInt(0));
      if (field is IAggregateOptions)
        return new Nullable<LegendType>((LegendType)EmbeddedArrays.GetInt(2));
      if (field is ICategoryAggregate)
        return new Nullable<LegendType>((LegendType)EmbeddedArrays.GetInt(1));
      if (field is IAggregateSort)
        return new Nullable<LegendType>((LegendType)EmbeddedArrays.GetInt(19));
      if (field is LightnessEncoding)
        return new Nullable<LegendType>((LegendType)EmbeddedArrays.GetInt(24));
      return default(Nullable<LegendType>);
    }
    public virtual IInterfaceQueryable queryInterface(string interfaceName)
    {
      // CustomLegendDefinitionBuilder overrides this with its own pair of names, and that override
      // does not fall back to this one.
      if (interfaceName == ResourceStrings.LookupString("", 59601))
      {
        return this;
      }
      return null;
    }
  }
}
