/*
 * Base for legends that pair a definition host with a legend item definition. Init runs the
 * subclass's PrepareLayout and then its ApplyLayout. Helpers apply the host's adopter and fetch
 * coloring from the item's plot definition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class LegendBase2<TPlot, TDef> : ILegendInitializer where TPlot : ILegendDefinitionHost where TDef : ILegendItem
    {
        protected readonly TPlot legendDataSource;
        protected readonly TDef plotDefinition;

        protected abstract void PrepareLayout(IChartPlot view);
        protected abstract void ApplyLayout(IChartPlot view);

        public LegendBase2(TPlot legendDataSource, TDef plotDefinition)
        {
            this.legendDataSource = legendDataSource;
            this.plotDefinition = plotDefinition;
        }

        /// <summary>
        /// PrepareLayout always runs before ApplyLayout for the same view.
        /// </summary>
        public void Init(IChartPlot view)
        {
            PrepareLayout(view);
            ApplyLayout(view);
        }

        protected void ApplyAdopter(IChartPlot view)
        {
            if (legendDataSource._getLegendAdopter() != null)
            {
                // The host is cast to ILegend, so a host that does not implement it throws
                // InvalidCastException here.
                legendDataSource._getLegendAdopter()._apply(view, (ILegend)legendDataSource);
            }
        }

        /// <summary>
        /// Prefers the plot definition's own color iterator and falls back to the view's shared one
        /// when that is null.
        /// </summary>
        protected IColorIterator GetColorIterator(IChartPlot view)
        {
            var iterator = plotDefinition._getPlotDefinition()._getColorIterator();
            if (iterator == null)
            {
                iterator = view._colorIterator;
            }

            return iterator;
        }

        protected IValueColorProvider GetValueColorProvider()
        {
            return plotDefinition._getPlotDefinition()._valueColorProvider;
        }
    }
}
