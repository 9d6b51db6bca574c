/*
 * Encodings builder for rankflow plots that gives neither a shape nor a size legend definition:
 * both overrides return null, so only what the base builder adds remains.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class EmptyRankflowBuilder : EncodingsBuilder2
    {
        public EmptyRankflowBuilder()
        {
        }

        protected override ILegendDefinition2 CreateShapeEncodingDefinition(IAggregateOptions options, EncodingContext context)
        {
            return null;
        }

        protected override ILegendDefinition2 CreateSizeEncodingDefinition(ICategoryAggregate aggregate, EncodingContext context)
        {
            return null;
        }
    }
}
