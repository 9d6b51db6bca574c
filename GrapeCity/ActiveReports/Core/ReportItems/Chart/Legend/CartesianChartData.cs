/*
 * Holds the data behind one cartesian chart group. The constructor fixes the plot data model, the
 * x and y dimensions, the x encoding and the y value encoding. The series and point lists start
 * empty, and their getters return the stored instances, so anything added through those getters
 * becomes part of this group. Point builders read the y value encoding to decide which points get
 * views.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianChartData : DataSliceBase, CartesianGroupData, IInterfaceQueryable
    {
        private readonly CartesianPlotDataModel led;
        private System.Collections.Generic.List<SeriesData> lee;
        private readonly System.Collections.Generic.List<CartesianPointData> lef;
        private readonly IDimension leg;
        private readonly IDimension leh;
        private readonly IFilterableEncoding lei;
        private readonly EncodingDefinition lej;

        public CartesianChartData( CartesianPlotDataModel plotData, IDimension x, IDimension y, EncodingDefinition xEnc, IFilterableEncoding g, IDataSlice _sl) : base(_sl)
        {
            led = plotData;
            lee = new System.Collections.Generic.List<SeriesData>();
            lef = new System.Collections.Generic.List<CartesianPointData>();
            lei = g;
            lej = xEnc;
            leg = x;
            leh = y;
        }

        /// <inheritdoc/>
        public CartesianPlotDataModel _getCartesianPlotData()
        {
            return led;
        }

        /// <inheritdoc/>
        public System.Collections.Generic.List<SeriesData> _getCartesianSeriesListData()
        {
            return lee;
        }

        /// <inheritdoc/>
        public System.Collections.Generic.List<SeriesData> _getCartesianFilteredSeriesListData()
        { 
            // Keeps only the series whose _filtered flag is false, while lee itself still holds
            // every series, filtered ones included.
            return lee.filter( i => i._filtered == false );
        }

        /// <inheritdoc/>
        public System.Collections.Generic.List<CartesianPointData> _getCartesianPointsData()
        {
            return lef;
        }

        /// <inheritdoc/>
        public IDimension GetXAxis() { return leg; }

        /// <inheritdoc/>
        public IDimension GetYAxis() { return leh; }

        /// <inheritdoc/>
        public EncodingDefinition _xEncodingDefinition() {
            // Yields the x encoding given to the constructor, or null when none was given.
            return lej != null ? lej : null;
        }

        /// <inheritdoc/>
        public IFilterableEncoding _yValueDefinition()
        {
            return lei;
        }

        /// <summary>
        /// Answers no interface query: any uuid yields null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string uuid) { return null; }
    }
}
