/*
 * Builds a conditional formatting rule from an IRule option, a list of plugin settings and the
 * plugin registry.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IConditionalFormattingRuleBuilder : IInterfaceQueryable
    {
        IConditionalFormattingRule buildConditionalFormattingRule(IRule ruleOption, List<IPlugin> settings, PluginRegistry pluginCollection);
    }
}
