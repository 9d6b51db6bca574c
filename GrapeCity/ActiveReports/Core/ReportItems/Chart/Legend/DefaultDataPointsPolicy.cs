/*
 * Acts both as the fallback policy provider and as the policy it provides. It accepts legends that
 * host one definition or overlay several, and collects the point views of every plot view related
 * to the legend. It then orders those point views by data index. One shared static instance serves
 * all callers.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultDataPointsPolicy : ILegendPointViewsProvider, IInterfaceQueryable, ILegendDataPointsPolicyProvider
    {
        public static readonly DefaultDataPointsPolicy _legendDataPointsPolicy = new DefaultDataPointsPolicy();

        /// <summary>
        /// Other legend kinds return null so that a builder can go on to the next provider.
        /// </summary>
        public ILegendPointViewsProvider _buildDataPointsPolicy(ILegend item)
        {
            if (item is ILegendDefinitionHost || item is IOverlayLegendDefinitions)
            {
                return this;
            }

            return null;
        }

        public List<IPointView2> _getPointViews(IChartPlot view, ILegend item)
        {
            var views = new List<IPointView2>();

            foreach (var plot in item._findRelatedPlotViews(view))
            {
                foreach (var point in plot._getPointViews())
                {
                    ArrayExtensions.Append(views, new IPointView2[] { point });
                }
            }

            // The comparer subtracts data indices, so a negative result puts i first: indices 3
            // and 1 give 2, which places 1 before 3.
            ArrayExtensions.SortWith(views, new Func<IPointView2, IPointView2, double>((i, j) => i._getDataIndex() - j._getDataIndex()));

            return views;
        }

        /// <summary>
        /// Both tags return the same object because it fills both roles itself.
        /// </summary>
        public IInterfaceQueryable queryInterface(string tag)
        {
            if (tag == "_LegendDataPointsPolicy")
            {
                return this;
            }
            else if (tag == "DataPointsPolicyBuilderHolder")
            {
                return this;
            }
            else
            {
                return null;
            }
        }
    }
}
