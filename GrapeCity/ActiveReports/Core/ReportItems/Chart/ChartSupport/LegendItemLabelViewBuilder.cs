/*
 * Hands out one shared builder that creates a new LegendItemLabelView for each legend item it is
 * given.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class LegendItemLabelViewBuilder : ILegendItemLabelViewBuilder
    {
        /// <summary>
        /// Filled on first access; the Synchronized accessor stops two threads from each creating
        /// an instance.
        /// </summary>
        private static ILegendItemLabelViewBuilder singleton;

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static ILegendItemLabelViewBuilder _legendItemLabelViewBuilder()
        {
            if (singleton == null)
            {
                singleton = new LegendItemLabelViewBuilder();
            }

            return singleton;
        }

        public ILegendItemLabelView _buildLegendItemLabelView(ILegendItem plugin)
        {
            // A new view is made on every call, and views are not cached per item.
            return new LegendItemLabelView(plugin);
        }
    }
}
