/*
 * Builds encoding definitions for bar plots by overriding steps of CartesianEncodingBuilder. The
 * plot context from the base builder is kept only when its data field definitions have one set
 * count. Value encodings are then built per data field: without a category encoding a sorted field
 * pair is tried first and a plain color sorted field second, while with a category encoding only
 * an aggregated color sorted field is tried. Background color and text encodings are never
 * produced.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using System.Collections.Generic;

    using DataVisualization;

    using ActiveReports;
    using ActiveReports.Rdl.ReportItems.Chart.I;

    using DataContract;
    using DataProcessing;
    using Options;
    using Rendering;
    internal class BarEncodingBuilder : CartesianEncodingBuilder {
        /// <summary>
        /// Returns null both when the base returns null and when the count of data field
        /// definitions differs from the embedded value, so callers must handle a null context.
        /// </summary>
        protected override PlotContext __nbc07fdc0d074166add6118ab(IDistinctTransform valueAxis, ait dataSchema) {
            PlotContext encoding = base.__nbc07fdc0d074166add6118ab(valueAxis, dataSchema);
            return encoding != null && encoding._dataFieldDefinitions.Count == EmbeddedArrays.GetInt(1)? encoding: null;
        }
        /// <summary>
        /// Fields whose encoding comes back null are dropped, so the list can be shorter than
        /// dataFieldDefinitions or empty; plotDefinition is not read.
        /// </summary>
        protected override System.Collections.Generic.List<IFilterableEncoding> CreateValueEncodings(IPlotDefinition plotDefinition, System.Collections.Generic.List<ChartAxis2> dataFieldDefinitions, ait dataSchema) {
              System.Collections.Generic.List<IFilterableEncoding> encodings = new System.Collections.Generic.List<IFilterableEncoding>();
            foreach(ChartAxis2 fieldDefinition in dataFieldDefinitions) {
                 IFilterableEncoding encoding = this.CreateValueEncoding(fieldDefinition, dataSchema);
                if(encoding != null)
                    ArrayExtensions.Append(encodings, new IFilterableEncoding[] { encoding });
            }
            return encodings;
        }
        protected override IFilterableEncoding CreateValueEncoding(ChartAxis2 definition, ait dataSchema) {
            // With no category encoding the first non-null of the two builders wins, and null is
            // returned when both fail.
            if (dataSchema._categoryEncodingDefinition == null) {

                  IFilterableEncoding encoding = null;

                encoding = this.BuildSortedFieldPairDefinition(definition, dataSchema._dataSchema);
                if(encoding != null)
                    return encoding;
                encoding = this.BuildColorSortedFieldDefinition(definition, dataSchema._dataSchema, null, true);
                if(encoding != null)
                    return encoding;
            }
            else {
                  // Here the builder gets Aggregate.expression and false, where the branch above
                  // passes null and true.
                  IFilterableEncoding aggregatedEncoding = this.BuildColorSortedFieldDefinition(definition, dataSchema._dataSchema, Aggregate.expression, false);
                if(aggregatedEncoding != null)
                    return aggregatedEncoding;
            }
            return null;
        }
        /// <summary>
        /// Both overrides return null outright, so bar encodings carry no background color encoding
        /// and no text encoding.
        /// </summary>
        protected override ILegendDefinition2 CreateBackgroundColorEncodingDefinition(IAggregateSort valueAxis, ait dataSchema) => null;
        protected override IAliasedFieldDefinition CreateTextEncodingDefinition(IAliasAggregate label, ait dataSchema) => null;
    }
}
