/*
 * Creates rectangle legend symbols for legend items whose data is an ILegendSymbolDefinition,
 * passing along that definition's style builder. The plot-config comparer is set to null in the
 * constructor and has no other setter outside this class.
 */
using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AnnotationLegendSymbolViewBuilder : ILegendSymbolViewFactory
    {
        private IEquatable<PlotConfig2> plotConfigComparer;
        public IEquatable<PlotConfig2> _plotConfigOptionUsageEqualityComparer { get { return plotConfigComparer; } private set { plotConfigComparer = value; } }

        public AnnotationLegendSymbolViewBuilder() { _plotConfigOptionUsageEqualityComparer = null; }

        public ILegendSymbolView _buildLegendSymbolView(ILegendItemView itemView, IPlotDefinition plotDefinition)
        {
            // Items with any other data, including null data, get no symbol; plotDefinition is not
            // consulted.
            ILegendSymbolDefinition symbolDefinition = itemView._data as ILegendSymbolDefinition;
            if (symbolDefinition != null)
            {
                ILegendSymbolStyleBuilder styleBuilder = symbolDefinition._getLegendSymbolStyleBuilder();
                return new RectangleLegendSymbol(itemView, styleBuilder);
            }
            return null;
        }
    }
}
