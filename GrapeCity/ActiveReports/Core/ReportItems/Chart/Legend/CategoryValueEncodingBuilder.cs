/*
 * Builds the value encoding for category/value plots. Without a category encoding definition, it
 * tries a sorted field pair, then a colour-sorted field with no aggregate. In every other case it
 * ends with a colour-sorted field summed by Sum.
 */
using GrapeCity.ActiveReports.Core.Data.Evaluation;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CategoryValueEncodingBuilder : CartesianEncodingBuilder
    {
        protected override IFilterableEncoding CreateValueEncoding(ChartAxis2 owner, IEncodingContext definition)
        {
            IFilterableEncoding encoding = null;
            // These two attempts run only when no category encoding is defined. If either one
            // returns a non-null encoding, that encoding is used at once.
            if (definition._categoryEncodingDefinition == null)
            {
                encoding = BuildSortedFieldPairDefinition(owner, definition._dataSchema);
                if (encoding != null)
                {
                    return encoding;
                }
                encoding = BuildColorSortedFieldDefinition(owner, definition._dataSchema, null, true);
                if (encoding != null)
                {
                    return encoding;
                }
            }
            // Final fallback, used when a category encoding exists or both earlier attempts gave
            // null.
            return BuildColorSortedFieldDefinition(owner, definition._dataSchema, Aggregate.Sum, false);
        }
    }
}
