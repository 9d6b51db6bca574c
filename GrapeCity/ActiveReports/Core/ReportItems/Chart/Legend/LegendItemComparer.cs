/*
 * Orders legends that expose a legend definition by legend type. The default type comes first,
 * then the type equal to EmbeddedArrays.GetInt(14), then GetInt(1), then GetInt(2), and every
 * other type comes last. Each tier treats two legends of that tier as tied, returns -1 when only
 * the first belongs to it, and returns GetInt(1) when only the second does.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Sorts legends by legend type
    /// </summary>
    internal class LegendItemComparer
    {
        public int compare(ILegend first, ILegend second)
        {
            // If either legend is not a definition host, the pair falls through to the final
            // return, the same value used for ties.
            if (first is ILegendDefinitionHost && second is ILegendDefinitionHost)
            {
                var firstHost = first as ILegendDefinitionHost;
                var secondHost = second as ILegendDefinitionHost;
                var firstType = firstHost._getDefinition()._legendType;
                var secondType = secondHost._getDefinition()._legendType;
                if (firstType == default(GrapeCity.DataVisualization.Options.LegendType) && secondType == default(GrapeCity.DataVisualization.Options.LegendType))
                    return EmbeddedArrays.GetInt(0);
                if (firstType == default(GrapeCity.DataVisualization.Options.LegendType))
                    return -1;
                if (secondType == default(GrapeCity.DataVisualization.Options.LegendType))
                    return EmbeddedArrays.GetInt(1);
                if ((int)firstType == EmbeddedArrays.GetInt(14) && (int)secondType == EmbeddedArrays.GetInt(14))
                    return EmbeddedArrays.GetInt(0);
                if ((int)firstType == EmbeddedArrays.GetInt(14))
                    return -1;
                if ((int)secondType == EmbeddedArrays.GetInt(14))
                    return EmbeddedArrays.GetInt(1);
                if ((int)firstType == EmbeddedArrays.GetInt(1) && (int)secondType == EmbeddedArrays.GetInt(1))
                    return EmbeddedArrays.GetInt(0);
                if ((int)firstType == EmbeddedArrays.GetInt(1))
                    return -1;
                if ((int)secondType == EmbeddedArrays.GetInt(1))
                    return EmbeddedArrays.GetInt(1);
                if ((int)firstType == EmbeddedArrays.GetInt(2) && (int)secondType == EmbeddedArrays.GetInt(2))
                    return EmbeddedArrays.GetInt(0);
                if ((int)firstType == EmbeddedArrays.GetInt(2))
                    return -1;
                if ((int)secondType == EmbeddedArrays.GetInt(2))
                    return EmbeddedArrays.GetInt(1);
            }
            // This return is also reached when both types lie outside the listed tiers, so such
            // legends share one rank.
            return EmbeddedArrays.GetInt(0);
        }
    }
}
