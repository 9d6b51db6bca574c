/*
 * Carries the case-sensitivity option of a filter condition as a read-only flag.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class FilterOptions : IConditionConfig
  {
    public bool _ignoreCase {  get; private set; }
  }
}
