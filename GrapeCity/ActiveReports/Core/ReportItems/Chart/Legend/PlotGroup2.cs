/*
 * Plain mutable record for one bucket of series, named by value definition, detail definition and
 * group view.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotGroup2
    {
        // Methods
        public PlotGroup2(IFilterableEncoding definition, IGroupedFieldDefinition pointDefinition, List<ICartesianSeriesView> seriesViews, CartesianGroupView plot)
        {
            ValueDefinition = definition;
            SeriesDefinition = pointDefinition;
            // The list is stored as given, so series that SeriesCollector appends later show up in
            // this group.
            SeriesViews = seriesViews;
            GroupView = plot;
        }

        // Properties
        public IFilterableEncoding ValueDefinition { get; set; }

        public IGroupedFieldDefinition SeriesDefinition { get; set; }

        public List<ICartesianSeriesView> SeriesViews { get; set; }

        public CartesianGroupView GroupView { get; set; }
    }
}
