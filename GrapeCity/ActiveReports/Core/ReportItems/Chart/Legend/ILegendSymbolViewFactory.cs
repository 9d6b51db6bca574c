/*
 * Builds legend symbol views for an item view and a plot definition, and exposes an
 * IEquatable<PlotConfig2> for plot config usage.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendSymbolViewFactory
    {
        ILegendSymbolView _buildLegendSymbolView(ILegendItemView itemView, IPlotDefinition plot);
        IEquatable<PlotConfig2> _plotConfigOptionUsageEqualityComparer { get; }
    }
}
