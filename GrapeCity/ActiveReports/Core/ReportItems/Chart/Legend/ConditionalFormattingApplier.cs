/*
 * Builds conditional formatting rules from an axis definition's rule options and applies them to
 * that axis's label views. _apply reads the rules from the axis definition, and CreateRules turns
 * each rule into a formatting rule through the shared rule builder registry. ApplyRules then hands
 * only rules of type "@item-label-text" to every label view, so rules of other types are built but
 * have no effect here.
 */
using System.Linq;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ConditionalFormattingApplier
    {
        public void _apply(IAxisView view)
        {
            ApplyRules(view, CreateRules(view, view._getDefinition()._option.rules));
        }
        
        /// <summary>
        /// Rules are applied in list order, each across all label views, so a later rule acts after
        /// earlier ones on the same label.
        /// </summary>
        protected void ApplyRules(IAxisView view, List<IConditionalFormattingRule> rules)
        {
            foreach (IConditionalFormattingRule rule in rules)
            {
                if (rule._option.type == "@item-label-text")
                {
                    foreach (IAxisLabelView labelView in view._labelViews())
                    {
                        labelView._applyConditionFormattingRule(rule);
                    }
                }
            }
        }
        
        /// <summary>
        /// A null rule list gives an empty result, and null entries and rules that no builder
        /// accepts are skipped, so the result can be shorter than the input.
        /// </summary>
        protected List<IConditionalFormattingRule> CreateRules(IAxisView view, List<IRule> rules)
        {
            IConditionalFormattingRule built = default;
            List<IConditionalFormattingRule> result;
            List<IPlugin> plugins;
            PluginRegistry registry;
            result = new List<IConditionalFormattingRule>();
            if (rules == null)
            {
                return result;
            }
        
            foreach (IRule rule in rules)
            {
                if (rule == null)
                {
                    continue;
                }
        
                // Each rule gets a fresh empty plugin list, with the plugin collection of the
                // axis's coordinate-system definition as the registry.
                plugins = new List<IPlugin>();
                registry = view._getCoordinateSystemView()._getDefinition()._pluginCollection;
                built = ConditionalFormattingRuleBuilders._defaultBuildInConditionalFormattingRuleBuilders()._conditionalFormattingRule(rule, plugins, registry);
                if (built != null)
                {
                    ArrayExtensions.Append(result, new IConditionalFormattingRule[] { built });
                }
            }
        
            return result;
        }
    }
}
