/*
 * Label view for a legend item; measuring first calls mqe and then measures with whatever mqf
 * returns.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class LegendItemLabelView : LegendItemLabelViewBase
    {
        public LegendItemLabelView(ILegendItem plugin) : base(plugin)
        {
        }

        protected override bvn __n56313129f482f5c0a3a00051(cji context, eex availableSize)
        {
            mqe();
            return mqf()._measure(context, availableSize);
        }
    }
}
