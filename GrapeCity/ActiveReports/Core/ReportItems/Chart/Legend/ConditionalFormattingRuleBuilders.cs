/*
 * Resolves a conditional formatting rule for an IRule by asking each builder plugin, in the order
 * ResolveOptions yields them, to build one; the first non-null result wins. A lazily created
 * shared instance starts with an empty builder list. Builders therefore come from the plugins and
 * registry passed on each call. CreateModel filters these down to the ones that implement
 * IConditionalFormattingRuleBuilder.
 */
using System.Collections.Generic;
using qe = GrapeCity.DataVisualization.Options;
using ps = System.Diagnostics.Debug;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Drawing;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class ConditionalFormattingRuleBuilders : PluginModelResolver<IConditionalFormattingRuleBuilder>
  {
    public const string _pluginType = "ConditionalFormattingRule";

    private static ConditionalFormattingRuleBuilders defaultInstance;

    /// <summary>
    /// Synchronized on a static method locks on the type, so concurrent first calls create the
    /// default instance only once and all of them get that same instance.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
    public static ConditionalFormattingRuleBuilders _defaultBuildInConditionalFormattingRuleBuilders()
    {
      if (defaultInstance == null == true)
        defaultInstance = new ConditionalFormattingRuleBuilders(new List<IConditionalFormattingRuleBuilder>(), ResourceStrings.LookupString("HNwshnu65z8i0zgioKJXWjF/bdawIE0c+9u/s5EE", 58995));
      return  defaultInstance;
    }

    public ConditionalFormattingRuleBuilders( List<IConditionalFormattingRuleBuilder> builders,  string name) : base(builders, name)
    {
    }

    /// <summary>
    /// Returns the plugin itself when it implements the builder interface. Any other plugin yields
    /// null.
    /// </summary>
    protected override IConditionalFormattingRuleBuilder CreateModel( IPluginInfo plugin)
    {
      if (plugin is IConditionalFormattingRuleBuilder == true)
      {
        return plugin as IConditionalFormattingRuleBuilder;
      }
      else
        return null;
    }

    /// <summary>
    /// Builders are tried in resolved order and the loop stops at the first one that returns a
    /// rule. The method returns null when none does, which includes the case where ResolveOptions
    /// yields no options.
    /// </summary>
    public IConditionalFormattingRule _conditionalFormattingRule( IRule rule,  List<IPlugin> plugins,  PluginRegistry registry = null)
    {
      foreach (OrderedOption<IConditionalFormattingRuleBuilder> option in ResolveOptions(plugins, registry))
      {
        {
          IConditionalFormattingRule formattingRule;
          if ((formattingRule = option.Item.buildConditionalFormattingRule(rule, plugins, registry)) != null)
            return formattingRule;
        }
      }

      return null;
    }
  }
}
