/*
 * Legend source set up by an EmptyLegendInitializer that also acts as a color iterator provider
 * and answers that interface query itself.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class EmptyLegendSource : LegendBase<ILegendItem>, IColorIteratorProvider, IInterfaceQueryable
    {
        public EmptyLegendSource(ILegendItem item) : base(item)
        {
        }

        protected override ILegendInitializer CreateInitializer()
        {
            return new EmptyLegendInitializer(this, owner);
        }

        public IColorIterator _getColorIterator(IChartPlot plot)
        {
            IColorIterator colorIterator = owner._getPlotDefinition()._getColorIterator();
            // The plot definition's iterator wins; the plot's own iterator is used only when the
            // definition has none.
            if (colorIterator == null)
            {
                colorIterator = plot._colorIterator;
            }
            return colorIterator;
        }

        public override IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 60394))
            {
                return this;
            }
            // Unmatched names go to the base, so its interfaces stay reachable.
            return base.queryInterface(interfaceName);
        }
    }
}
