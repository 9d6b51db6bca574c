/*
 * Resolves legend item rules from plugins. A lazily created shared resolver accepts every plugin
 * that is a LegendRuleBuilder, and _rule asks the resolved builders in order until one produces a
 * rule for the requested type.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendItemRuleBuilders : PluginModelResolver<LegendRuleBuilder>
    {
        private static LegendItemRuleBuilders defaultBuilders;

        public const string _pluginType = "LegendItemRule";

        /// <summary>
        /// Synchronized so that concurrent first calls create only one shared resolver, which
        /// starts with an empty builder list.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static LegendItemRuleBuilders _defaultBuildInCustomLegendItemRuleBuilders()
        {
            if (defaultBuilders == null)
            {
                defaultBuilders = new LegendItemRuleBuilders(new List<LegendRuleBuilder>(), ResourceStrings.LookupString("", 59158));
            }
            return defaultBuilders;
        }

        public LegendItemRuleBuilders(List<LegendRuleBuilder> builders, string name) : base(builders, name)
        {
        }

        protected override LegendRuleBuilder CreateModel(IPluginInfo plugin)
        {
            // Plugins of any other kind yield null instead of a model.
            if (plugin is LegendRuleBuilder)
            {
                return plugin as LegendRuleBuilder;
            }
            return null;
        }

        public LegendRule _rule(IPlotDefinition definition,
                                string ruleType,
                                List<IPlugin> plugins,
                                PluginRegistry registry = null)
        {
            // The first builder in ResolveOptions order that returns a rule wins, so that order
            // decides between builders that handle the same type; null means none did.
            foreach (OrderedOption<LegendRuleBuilder> current in ResolveOptions(plugins, registry))
            {
                LegendRule rule = current.Item.buildRule(definition, ruleType);
                if (rule != null)
                {
                    return rule;
                }
            }
            return null;
        }
    }
}
