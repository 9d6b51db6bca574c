/*
 * Declares an empty internal class with no members or behavior.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class NumberFormatter
  {
  }
}
