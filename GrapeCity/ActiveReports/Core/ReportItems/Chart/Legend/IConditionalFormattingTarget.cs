/*
 * View that takes conditional formatting rules through _applyConditionFormattingRule and has a
 * separate _afterApplyConditionFormattingRules hook.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IConditionalFormattingTarget : IView, IInterfaceQueryable
    {
        void _applyConditionFormattingRule(IConditionalFormattingRule rule);
        void _afterApplyConditionFormattingRules();
    }
}
