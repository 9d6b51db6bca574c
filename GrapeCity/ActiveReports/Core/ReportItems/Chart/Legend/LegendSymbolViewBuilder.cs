/*
 * Legend symbol view builder that only sets default flag values for its base builder: false and
 * true.
 */
using GrapeCity.ActiveReports.Core.Data.Evaluation;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendSymbolViewBuilder : LegendSymbolViewBuilder2
    {
        public LegendSymbolViewBuilder(bool firstFlag = false, bool secondFlag = true) : base(firstFlag, secondFlag)
        {
        }
    }
}
