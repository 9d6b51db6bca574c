/*
 * Wraps a cxe chart as a cdn legend source, and its one override returns a new cct built from this
 * source and mip.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class ChartLegendSource : cdn<cxe>
    {
        public ChartLegendSource(cxe chart) : base(chart)
        {
        }

        protected override ccn __nffdd50dda2e596e1a951fe52()
        {
            return new cct(this, mip);
        }
    }
}
