/*
 * Mutable context that CartesianEncodingBuilder fills while building, holding the category, detail
 * and value definitions on top of what its base class keeps.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianEncodingState : ChartSeriesBase2, ait, IEncodingSet
    {
        public CartesianEncodingState(IPlotDefinition plotDefinition) :
            base(plotDefinition)
        {
            // The lists start empty so their getters do not return null before the builder assigns
            // them. The category starts null until it is set.
            _detailEncodingDefinitions = new List<IGroupedFieldDefinition>();
            _valueEncodingDefinitions = new List<IFilterableEncoding>();
        }

        private PlotContext? _categoryEncoding;
        public PlotContext? _categoryEncodingDefinition
        {
            get => _categoryEncoding;
            set => _categoryEncoding = value;
        }

        private List<IFilterableEncoding>? _valueEncodings;
        public List<IFilterableEncoding> _valueEncodingDefinitions
        {
            get => _valueEncodings!;
            set => _valueEncodings = value;
        }

        private List<IGroupedFieldDefinition>? _detailEncodings;
        public List<IGroupedFieldDefinition> _detailEncodingDefinitions
        {
            get => _detailEncodings!;
            set => _detailEncodings = value;
        }
    }
}
