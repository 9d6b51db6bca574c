/*
 * Bundles what a series encoding needs: its encoding definition, its plot definition, its data
 * field definitions and a default value scale type. Everything is set in the constructor and
 * returned unchanged by the getters.
 */
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;
using System.Numerics;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SeriesDefinition2 : IEncodingDefinitionProvider
    {
        private readonly EncodingDefinition encodingDefinition;
        private readonly IPlotDefinition plotDefinition;
        private readonly IDataFieldDefinition[] dataFieldDefinitions;
        private readonly ValueScaleType defaultScaleType;

        public SeriesDefinition2(EncodingDefinition encodingDefinition, List<IDataFieldDefinition> dataFieldDefinitions, ValueScaleType defaultScaleType, IPlotDefinition plotDefinition)
        {
            this.encodingDefinition = encodingDefinition;
            this.defaultScaleType = defaultScaleType;
            this.plotDefinition = plotDefinition;
            // The field list is stored as an array built from the list when the object is
            // constructed.
            this.dataFieldDefinitions = ArrayExtensions.toArray<IDataFieldDefinition>(dataFieldDefinitions);
        }

        public EncodingDefinition _getEncodingDefinition()
        {
            return this.encodingDefinition;
        }

        public IPlotDefinition _getPlotDefinition()
        {
            return this.plotDefinition;
        }

        public IDataFieldDefinition[] _getDataFieldDefinitions()
        {
            // Returns the stored array itself, so element changes made by a caller are seen by
            // every other holder of this definition.
            return this.dataFieldDefinitions;
        }

        public ValueScaleType _getDefaultScaleType()
        {
            return this.defaultScaleType;
        }
    }
}
