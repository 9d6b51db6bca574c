/*
 * Lazily builds legend points for one legend definition over the same series by category grid as
 * the data points, wrapping each tablix cell in a PlotLegendPointAdapter. Each adapter is cached
 * in the base collection, so values that ChartDataBuilder writes into an adapter stay on the
 * instance returned for that cell later.
 */
using System;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Rendering;
using GrapeCity.ActiveReports.Rendering.Data;
using DataValue = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.DataValue;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotLegendPointGrid : PointCollectionBase<IPlotLegendPoint>
    {
        /// <summary>
        /// series list
        /// </summary>
        private PlotMember[] _serieslist;

        /// <summary>
        /// category list
        /// </summary>
        private PlotMember[] _categorylist;

        /// <summary>
        /// defintion
        /// </summary>
        private LegendSeries _definition;
        
        private PlotComponent _plot;
        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="plot"></param>
        /// <param name="definition"></param>
        /// <param name="serieslist"></param>
        /// <param name="categorylist"></param>
        public PlotLegendPointGrid(PlotComponent plot, LegendSeries definition, PlotMember[] serieslist, PlotMember[] categorylist)
            : base(plot.SeriesCount, plot.CategoriesCount)
        {
            _plot = plot;
            _definition = definition;
            _serieslist = serieslist;
            _categorylist = categorylist;
        }

        /// <summary>
        /// A missing series or category member throws ArgumentOutOfRangeException; an
        /// IndexOutOfRangeException from the cell lookup returns null and leaves the slot uncached.
        /// </summary>
        public override IPlotLegendPoint this[int series, int category]
        {
            get
            {
                if (GetValue(series, category) == null)
                {
                    PlotMember serie = GetSeriesNode(series);
                    PlotMember cate = GetCategoryNode(series, category);
                    IDataScopeInternal cell;

                    try
                    {
                        cell = GetCell(series, serie, cate);

                    }
                    catch (IndexOutOfRangeException)
                    {
                        return null;
                    }

                    SetValue(series, category, new PlotLegendPointAdapter(_plot, _definition, serie, cate,
                        cell));
                }
                return GetValue(series, category);
            }
        }

        /// <summary>
        /// Get Starting index to get the lowest value of coordinates values like(0,1,2,...), (1,3,5,...)
        /// </summary>
        /// <returns>return start series index, which series groups come from.</returns>
        private int GetSeriesStartIndex()
        {
            // Enumerable.Min throws InvalidOperationException when the series list is empty.
            return _serieslist.Min(c => c.DataMember.DefIndex);
        }

        private PlotMember GetSeriesNode(int series)
        {
            // An index past the array throws IndexOutOfRangeException from the array itself; only
            // a null entry becomes ArgumentOutOfRangeException.
            PlotMember serie = _serieslist[series];
            if (serie == null)
            {
                throw new ArgumentOutOfRangeException("series");
            }

            return serie;
        }

        private PlotMember GetCategoryNode(int series, int category)
        {
            PlotMember cate = _categorylist[category];
            if (cate == null)
            {
                throw new ArgumentOutOfRangeException("category");
            }

            return cate;
        }

        private IDataScopeInternal GetCell(int series, PlotMember serie, PlotMember cate)
        {
            // Exceptions propagate to the indexer, which catches only IndexOutOfRangeException.
            return _plot.tablixData.GetCell(serie.DataMember, cate.DataMember);
        }
    }
}
