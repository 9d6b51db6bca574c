/*
 * Builds legend symbol views: an item whose data is an ILegendSymbolDefinition gets a
 * LineLegendSymbol2 that uses that definition's style builder, and any other item gets null. The
 * option-usage comparer is left null.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendSymbolBuilder2 : ILegendSymbolViewFactory
    {
        public IEquatable<PlotConfig2> _plotConfigOptionUsageEqualityComparer
        {
            get;
            private set;
        }

        public LegendSymbolBuilder2()
        {
            _plotConfigOptionUsageEqualityComparer = null;
        }

        public ILegendSymbolView _buildLegendSymbolView(ILegendItemView data, IPlotDefinition pool)
        {
            if (data._data is ILegendSymbolDefinition)
            {
                var styleBuilder = (data._data as ILegendSymbolDefinition)._getLegendSymbolStyleBuilder();
                return new LineLegendSymbol2(data, styleBuilder);
            }
            return null;
        }
    }
}
