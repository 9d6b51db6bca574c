/*
 * Carries an IRule and a DataPointInfo together in a struct that is copied by value.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <exclude/>
    internal struct RuleBinding
    {
        public IRule Rule;
        public DataPointInfo RulePointInfo;
    }
}
