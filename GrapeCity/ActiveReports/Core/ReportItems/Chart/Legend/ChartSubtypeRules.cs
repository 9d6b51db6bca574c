/*
 * Extension predicates for classic chart types and subtypes. Each chart type has a fixed table of
 * the subtypes that may be converted, and IsSubtypeValid picks that table by type. HasValidSubtype
 * applies that check to a chart's own Type and Subtype. The remaining helpers classify a chart as
 * pie, pyramid or funnel, or bar or Gantt, and HasSubtype combines that classification with a
 * PercentStacked check.
 */
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.ActiveReports.PageReportModel;

    /// <summary>
    /// Extension method for chart typr
    /// </summary>
    internal static class ChartSubtypeRules
    {
        /// <summary>
        /// Line charts accept Normal plus the smooth and step variants.
        /// </summary>
        private static readonly ChartSubtype[] validLineSubtypes =
        {
            ChartSubtype.Normal,
            ChartSubtype.Smooth,
            ChartSubtype.Stepline,
            ChartSubtype.StepStart,
            ChartSubtype.StepCenter,
            ChartSubtype.StepEnd
        };
        private static readonly ChartSubtype[] validColumnAreaSubtypes = 
        {
            ChartSubtype.Normal, ChartSubtype.PercentStacked, ChartSubtype.Stacked 
        };
        /// <summary>
        /// Bar accepts the column and area set plus Pyramid.
        /// </summary>
        private static readonly ChartSubtype[] validBarSubtypes =
        {
            ChartSubtype.Normal, ChartSubtype.PercentStacked, ChartSubtype.Stacked, ChartSubtype.Pyramid
        };
        private static readonly ChartSubtype[] validPieSubtypes =
        {
            ChartSubtype.Normal, ChartSubtype.ExplodedAll, ChartSubtype.ExplodedLargest
        };
        /// <summary>
        /// Stock has no Normal entry, so a stock chart must use one of these three subtypes. The
        /// same three are the keys of StockChartSubTypeToDVPlotChartType.
        /// </summary>
        private static readonly ChartSubtype[] validStockSubTypes =
        {
            ChartSubtype.CandlestickHLOC, ChartSubtype.HighLowOpenClose, ChartSubtype.HighLowClose
        };
        /// <summary>
        /// Scatter also lacks Normal, so only the scatter-specific subtypes pass.
        /// </summary>
        private static readonly ChartSubtype[] validScatterSubTypes =
        {
            ChartSubtype.Scatter,
            ChartSubtype.ScatterWithSmoothLines,
            ChartSubtype.ScatterWithSmoothLinesNoMarkers,
            ChartSubtype.ScatterWithStraightLines,
            ChartSubtype.ScatterWithStraightLinesNoMarkers
        };


        /// <summary>
        /// Area and Column share one table, and Pie and Doughnut share another. For example, (Bar,
        /// Pyramid) gives true and (Column, Pyramid) gives false. A type that matches no case
        /// throws instead of returning false, so callers must be ready for an exception.
        /// </summary>
        internal static bool IsSubtypeValid(this ChartType type, ChartSubtype subtype)
        {
            switch (type)
            {
                case ChartType.Area:
                case ChartType.Column:
                    return validColumnAreaSubtypes.Contains(subtype);
                case ChartType.Line:
                    return validLineSubtypes.Contains(subtype);
                case ChartType.Bar:
                    return validBarSubtypes.Contains(subtype);
                case ChartType.Pie:
                case ChartType.Doughnut:
                    return validPieSubtypes.Contains(subtype);
                case ChartType.Scatter:
                    return validScatterSubTypes.Contains(subtype);
                case ChartType.Stock:
                    return validStockSubTypes.Contains(subtype);
                // These five types accept only Normal.
                case ChartType.Bubble:
                case ChartType.Funnel:
                case ChartType.Pyramid:
                case ChartType.Gantt:
                case ChartType.XY:
                    return subtype == ChartSubtype.Normal;
                default:
                    throw new System.Exception($"Chart type '{type}'cannot be converted to DV chart");
            }
        }

        internal static bool HasValidSubtype(this Chart chart)
        {
            return IsSubtypeValid(chart.Type, chart.Subtype);
        }

        internal static bool IsPie(this Chart chart)
        {
            return chart.Type == ChartType.Pie || chart.Type == ChartType.Doughnut;
        }

        internal static bool IsPyramidOrFunnel(this Chart chart)
        {
            // Pie and Doughnut also count here, through IsPie.
            return chart.IsPie() || chart.Type == ChartType.Pyramid || chart.Type == ChartType.Funnel;
        }

        internal static bool IsBarOrGantt(this Chart chart)
        {
            return chart.Type == ChartType.Bar || chart.Type == ChartType.Gantt;
        }

        /// <summary>
        /// The subtype argument is only compared with PercentStacked. The result is true for pie,
        /// doughnut, pyramid and funnel charts, or when either the chart's own subtype or the
        /// argument is PercentStacked. For example, a Stacked column chart with the argument Normal
        /// gives false.
        /// </summary>
        internal static bool HasSubtype(this Chart chart, ChartSubtype subtype)
        {
            return chart.IsPyramidOrFunnel() || chart.Subtype == ChartSubtype.PercentStacked ||
                   subtype == ChartSubtype.PercentStacked;
        }
    }
}
