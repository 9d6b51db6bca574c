/*
 * Produces a legend symbol view only for legend items whose data supplies its own symbol style
 * builder. The comparer property is set to null in the constructor, and only the class itself can
 * change it.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendSymbolBuilder : ILegendSymbolViewFactory
    {
        private IEquatable<PlotConfig2> plotConfigComparer;


        public IEquatable<PlotConfig2> _plotConfigOptionUsageEqualityComparer
        {
            get
            {
                return plotConfigComparer;
            }

            private set
            {
                plotConfigComparer = value;
            }
        }


        public LegendSymbolBuilder ()
        {
            _plotConfigOptionUsageEqualityComparer = null;
        }


        public ILegendSymbolView _buildLegendSymbolView (ILegendItemView item, IPlotDefinition plot)
        {
            // Items whose data isn't an ILegendSymbolDefinition get null, so callers must handle
            // items that have no symbol.
            if (item._data is ILegendSymbolDefinition)
            {
                var arg_styleBuilder = (item._data as ILegendSymbolDefinition)._getLegendSymbolStyleBuilder ();
                return new LegendSymbolRenderer (item, arg_styleBuilder);
            }

            return null;
        }
    }
}
