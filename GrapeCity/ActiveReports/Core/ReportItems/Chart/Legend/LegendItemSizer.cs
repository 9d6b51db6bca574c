/*
 * Fits several legends into one available size along a single axis: height when vertical, width
 * otherwise. Arrange measures each legend against the full size and adds one spacing to the sum.
 * If the total exceeds the axis length, it asks every content view to enlarge, keeps only the
 * enlargement that is narrowest across the axis and restores the others. It repeats this until the
 * growth covers the overflow or no view can enlarge.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Legend item layout.
    /// </summary>
    internal class LegendItemSizer
    {
        private readonly ISize size;

        private readonly bool vertical;

        private readonly double spacing;
        public LegendItemSizer(ISize available, bool vertical, double spacing)
        {
            // Measuring and itemized-legend initialisation use this clone rather than the caller's
            // object.
            size = available.clone();
            this.vertical = vertical;
            this.spacing = spacing;
        }
        public void Arrange(IChartRenderer renderer, List<ILegendView> legends)
        {
            if (vertical)
            {
                var available = size.height;
                var total = EmbeddedArrays.GetDouble(0);
                foreach (var legend in legends)
                {
                    if (legend is ItemizedLegend)
                        (legend as ItemizedLegend)._defaultItemizedLegendContentView()._init(size);
                    var measured = legend._measure(renderer, GeometryFactory.buildSize(size.width, size.height)).Size;
                    total += (double)measured.height;
                }
                var count = legends.Count;
                // Spacing is added once for the whole group, not once per legend.
                total += spacing;
                if (total > available)
                {
                    // For example, a total of 140 against 100 available gives an overflow of 40,
                    // and enlarging continues until the gained growth reaches 40.
                    var overflow = total - available;
                    var gained = EmbeddedArrays.GetDouble(0);
                    for (; ; )
                    {
                        // This is the start value for the minimum search. Only enlarged widths
                        // strictly below it can be chosen, and views whose _enlarge returns null
                        // are skipped.
                        var smallest = EmbeddedArrays.GetDouble(31);
                        var chosen = EmbeddedArrays.GetDouble(0);
                        var growth = EmbeddedArrays.GetDouble(0);
                        int index;
                        for (index = EmbeddedArrays.GetInt(0); index < count; index += EmbeddedArrays.GetInt(1))
                        {
                            // Every content view is enlarged on each pass, so the loop below must
                            // restore all but the chosen one.
                            var enlarged = ArrayExtensions.Get(legends, index)._contentView()._enlarge();
                            if (enlarged != null && enlarged.width < (double)smallest)
                            {
                                smallest = enlarged.width;
                                chosen = index;
                                growth = enlarged.height;
                            }
                        }
                        // If growth still equals its start value, no view could enlarge, so the
                        // loop ends even though overflow remains.
                        if (growth == EmbeddedArrays.GetDouble(0))
                            break;
                        for (var other = EmbeddedArrays.GetInt(0); other < count; other += EmbeddedArrays.GetInt(1))
                        {
                            if (other != chosen)
                                ArrayExtensions.Get(legends, other)._contentView()._restore();
                        }
                        // The chosen legend keeps its enlargement, and its enlarged height counts
                        // toward covering the overflow.
                        gained += (double)growth;
                        if (gained >= overflow)
                            break;
                    }
                }
            }
            else
            {
                // This branch mirrors the vertical one with the axes swapped: widths are summed,
                // the smallest enlarged height wins, and its width counts as growth.
                var available = size.width;
                var total = EmbeddedArrays.GetDouble(0);
                foreach (var legend in legends)
                {
                    if (legend is ItemizedLegend)
                        (legend as ItemizedLegend)._defaultItemizedLegendContentView()._init(size);
                    var measured = legend._measure(renderer, GeometryFactory.buildSize(size.width, size.height)).Size;
                    total += (double)measured.width;
                }
                var count = legends.Count;
                total += spacing;
                if (total > available)
                {
                    var overflow = total - available;
                    var gained = EmbeddedArrays.GetDouble(0);
                    for (; ; )
                    {
                        var smallest = EmbeddedArrays.GetDouble(31);
                        var chosen = EmbeddedArrays.GetDouble(0);
                        var growth = EmbeddedArrays.GetDouble(0);
                        int index;
                        for (index = EmbeddedArrays.GetInt(0); index < count; index += EmbeddedArrays.GetInt(1))
                        {
                            var enlarged = ArrayExtensions.Get(legends, index)._contentView()._enlarge();
                            if (enlarged != null && enlarged.height < (double)smallest)
                            {
                                smallest = enlarged.height;
                                chosen = index;
                                growth = enlarged.width;
                            }
                        }
                        if (growth == EmbeddedArrays.GetDouble(0))
                            break;
                        for (var other = EmbeddedArrays.GetInt(0); other < count; other += EmbeddedArrays.GetInt(1))
                        {
                            if (other != chosen)
                                ArrayExtensions.Get(legends, other)._contentView()._restore();
                        }
                        gained += (double)growth;
                        if (gained >= overflow)
                            break;
                    }
                }
            }
        }
    }
}
