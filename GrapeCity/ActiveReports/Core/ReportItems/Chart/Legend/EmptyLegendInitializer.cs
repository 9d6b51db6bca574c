/*
 * Legend initializer that adds no items: PrepareLayout does nothing and ApplyLayout only calls
 * ApplyAdopter on the plot.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class EmptyLegendInitializer : LegendBase2<EmptyLegendSource, ILegendItem>
    {
        public EmptyLegendInitializer(EmptyLegendSource source, ILegendItem definition) : base(source, definition)
        {
        }

        protected override void PrepareLayout(IChartPlot plot)
        {
        }

        protected override void ApplyLayout(IChartPlot plot)
        {
            this.ApplyAdopter(plot);
        }
    }
}
