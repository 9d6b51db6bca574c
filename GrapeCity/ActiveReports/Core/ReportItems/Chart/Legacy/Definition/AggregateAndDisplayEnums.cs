/*
 * Enumerations for chart aggregation kinds, detail level, front or back display and legend type;
 * members without a number take 0 upward in declaration order.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
    internal enum AggregateType
    {
        None,
        Average,
        Count,
        CountOfAll,
        CountDistinct,
        List,
        Max,
        Min,
        PopulationStandardDeviation,
        PopulationVariance,
        Range,
        StandardDeviation,
        Sum,
        Variance,
        Last
    }

    internal enum DetailLevel
    {
        Group,
        Total
    }

    internal enum DisplayType
    {
        Front,
        Back
    }

    /// <summary>
    /// Members are distinct powers of two, so each has its own bit.
    /// </summary>
    internal enum LegendType
    {
        Color = 1,
        Shape = 2,
        Size = 4
    }
}
