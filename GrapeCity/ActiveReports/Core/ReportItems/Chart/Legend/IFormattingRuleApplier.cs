/*
 * Identity resolver that applies formatting rules to a view of type TView.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IFormattingRuleApplier<TView> : IIdentityResolver where TView : IView
    {

        void _apply(TView model);
    }
}
