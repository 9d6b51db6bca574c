/*
 * Legend-definition plugin that builds a CustomLegendItem from a range-group field on a non-text
 * series plot. Its constructor fills the plugin name and type through ResourceStrings and the
 * priority through EmbeddedArrays. _buildLegendDefinition filters the group's rule items through
 * LegendItemRuleFilter. The filter keeps the first titled item for each rule type that the
 * built-in rule-builder registry can resolve. The builder then wraps the kept items with a sort
 * definition. A shared instance is exposed as _defaultPlugin.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class CustomLegendDefinitionBuilder : LegendDefinitionBuilder, IPluginInfo, IInterfaceQueryable
  {
    private string pluginName;
    private string pluginType;
    private double pluginPriority;
    public CustomLegendDefinitionBuilder()
    {
      // Name, type and priority have private setters, so they are set only here.
      name = ResourceStrings.LookupString("", 58594);
      type = ResourceStrings.LookupString("", 61629);
      priority = EmbeddedArrays.GetDouble(1);
    }
    /// <summary>
    /// Returns null in these cases: the plot is not a series plot, the plot is a text cartesian
    /// plot, the field has no resolvable legend type, the legend type is not zero, the range group
    /// is empty, or filtering leaves no items. The registry loop then moves on to the next builder.
    /// </summary>
    public override ILegendDefinition2 _buildLegendDefinition(IPlotDefinition plot, IFieldRef field, IPlugin plugin)
    {
      if (plot is SeriesDefinition)
      {
        var filter = new LegendItemRuleFilter() { plot = plot as SeriesDefinition };
        if (PlotPluginRegistry._isTextCartesianPlotDefinition(plot))
          return null;
        LegendType? legendType = ResolveLegendType(field);
        if (!legendType.HasValue)
          return null;
        if ((int)legendType.Value == 0)
        {
          IRangeGroup rangeGroup = field as IRangeGroup;
          if (rangeGroup.items != null && rangeGroup.items.Count > 0)
          {
            // A fresh rule-type list on each call lets the filter reject items that repeat an
            // already accepted type. For example, items typed A, B, A keep only the first A and
            // the B.
            filter.ruleTypes = new List<string>();
            List<IRuleItem> items = rangeGroup.items;
            items = ArrayExtensions.filter<IRuleItem>(items, filter.MatchesCustomItem);
            if (items.Count <= 0)
              return null;
            // Sorting comes from the range group's settings and the plot's data schema, with no
            // aggregate applied.
            ISortOrder sortDefinition = DataFieldDefinitionFactory._buildSortDefinition(rangeGroup.SortSettings, filter.plot._dataSchema, rangeGroup.field, default(Aggregate?));
            return new CustomLegendItem(filter.plot, new CustomLegendEncodingDefinition(items, field.label, sortDefinition));
          }
        }
      }
      return null;
    }
    public string name { get { return pluginName; } private set { pluginName = value; } }

    public string type { get { return pluginType; } private set { pluginType = value; } }

    public double priority { get { return pluginPriority; } private set { pluginPriority = value; } }

    public override IInterfaceQueryable queryInterface(string interfaceName)
    {
      if (interfaceName == ResourceStrings.LookupString("", 62701) || interfaceName == ResourceStrings.LookupString("", 63446))
        return this;
      return null;
    }
    public static readonly CustomLegendDefinitionBuilder _defaultPlugin = new CustomLegendDefinitionBuilder();

    /// <summary>
    /// Holds the plot and the accepted rule types so that MatchesCustomItem can be passed as a
    /// filter predicate and keep state across items.
    /// </summary>
    private sealed class LegendItemRuleFilter
    {
      public SeriesDefinition plot;
      public List<string> ruleTypes;

      internal bool MatchesCustomItem(IRuleItem item)
      {
        // Items without a title or rule type are always dropped.
        if (item == null || item.title == null || item.ruleType == null)
          return false;
        if (ArrayExtensions.indexOf<string>(ruleTypes, item.ruleType) >= 0)
          return false;
        List<IPlugin> plugins = new List<IPlugin>();
        // An item is kept only if the built-in custom rule-builder registry returns a rule for its
        // type on this plot; the plugin list passed in starts empty.
        if (CustomLegendItemRuleBuilderRegistry._defaultBuildInCustomLegendItemRuleBuilders()._rule(plot, item.ruleType, plugins, plot._pluginCollection) == null)
          return false;
        // Only accepted types are recorded, so duplicates are judged against items already kept.
        ArrayExtensions.Append<string>(ruleTypes, new string[] { item.ruleType });
        return true;
      }
    }
  }
}
