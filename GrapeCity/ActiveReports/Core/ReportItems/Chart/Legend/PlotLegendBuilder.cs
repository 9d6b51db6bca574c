/*
 * Legend symbol factory that yields a TextLegendSymbol2 for legend items whose data is an
 * ILegendSymbolDefinition, using the style builder that the definition supplies. Items with any
 * other data get null, and the plot definition argument is not read.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotLegendBuilder : ILegendSymbolViewFactory
    {
        private IEquatable<PlotConfig2> plotConfigComparer;
        public IEquatable<PlotConfig2> _plotConfigOptionUsageEqualityComparer
        {
            get
            {
                return this.plotConfigComparer;
            }
            private set
            {
                this.plotConfigComparer = value;
            }
        }
        /// <summary>
        /// The comparer stays null, since this is its only assignment and the setter is private.
        /// </summary>
        public PlotLegendBuilder()
        {
            this._plotConfigOptionUsageEqualityComparer = null;
        }
        public ILegendSymbolView _buildLegendSymbolView(ILegendItemView a, IPlotDefinition b)
        {
            if (a._data is ILegendSymbolDefinition)
            {
                ILegendSymbolStyleBuilder c = (a._data as ILegendSymbolDefinition)._getLegendSymbolStyleBuilder();
                return new TextLegendSymbol2(a, c);
            }
            return null;
        }
    }
}
