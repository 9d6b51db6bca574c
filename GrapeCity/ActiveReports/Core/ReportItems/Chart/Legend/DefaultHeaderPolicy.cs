/*
 * Header policy that reports the header as visible in every case, exposed as one shared instance
 * that is used when no plugin supplies a policy.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class DefaultHeaderPolicy : IHeaderPolicy
  {
    public bool _getHeaderVisible() => true;

    public readonly static DefaultHeaderPolicy _defaultPolicy = new DefaultHeaderPolicy();
  }
}
