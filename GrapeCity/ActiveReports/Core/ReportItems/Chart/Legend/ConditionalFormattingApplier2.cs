/*
 * Turns an overlay's configured rules into conditional-formatting rule objects and applies them to
 * the overlay view. CollectRules builds each rule through the shared built-in builder, using the
 * overlay definition's plugin collection. ApplyRules then passes on only the rules whose option
 * type matches one resource string, keeping the original rule order.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class ConditionalFormattingApplier2
  {
	public void _apply(IOverlayView3 overlaf)
	{
	  if (overlaf != null)
	  {
		// Only overlaf is null-checked; the chain down to the rules list is assumed non-null,
		// while a null rules list is handled inside CollectRules.
		ApplyRules(overlaf, CollectRules(overlaf, overlaf._getOverlayView()._getOverlayDefinition()._getOverlayOption().rules));
	  }
	}

	protected void ApplyRules(IOverlayView3 overlaf, List<IConditionalFormattingRule> overlayConfigs)
	{
	  foreach (var option in overlayConfigs)
	  {
		// Rules with any other option type are collected but not applied here.
		if (option._option.type == ResourceStrings.LookupString("", 57710))
		{
		  overlaf._applyConditionFormattingRule(option);
		}
	  }
	}

	protected List<IConditionalFormattingRule> CollectRules(IOverlayView3 view, List<IRule> rules)
	{
	  var overlayConfigs = new List<IConditionalFormattingRule>();
	  if (rules != null)
	  {
		rules.ForEach(
			rule =>
			{
			  if (rule != null)
			  {
				// Each rule gets a new, empty plugin list, so no plugins are passed from one rule
				// to the next.
				var plugins = new List<IPlugin>();
				var defaultPluginCollection = view._getOverlayView()._getOverlayDefinition()._pluginCollection;
				var formattingRule = ConditionalFormattingRuleBuilders._defaultBuildInConditionalFormattingRuleBuilders()._conditionalFormattingRule(
					  rule, plugins, defaultPluginCollection);
				// Rules the builder cannot turn into a formatting rule come back null and are
				// dropped, so the result may be shorter than the input.
				if (formattingRule != null)
				{
				  ArrayExtensions.Append(overlayConfigs, new IConditionalFormattingRule[] { formattingRule });
				}
			  }
			});
	  }
	  return overlayConfigs;
	}
  }
}
