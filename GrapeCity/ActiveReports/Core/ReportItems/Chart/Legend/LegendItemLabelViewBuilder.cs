/*
 * Supplies one shared builder, created on first request, that makes a new LegendItemLabelView for
 * each legend item passed to it.
 */
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendItemLabelViewBuilder : ILegendItemLabelViewBuilder
    {
        private static ILegendItemLabelViewBuilder _instance;

        /// <summary>
        /// On a static method, Synchronized locks on the type, so concurrent first calls still
        /// create only one instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static ILegendItemLabelViewBuilder _legendItemLabelViewBuilder()
        {
            if (_instance == null)
            {
                _instance = new LegendItemLabelViewBuilder();
            }
            return _instance;
        }

        public ILegendItemLabelView _buildLegendItemLabelView(ILegendItemView chart)
        {
            return new LegendItemLabelView(chart);
        }
    }
}
