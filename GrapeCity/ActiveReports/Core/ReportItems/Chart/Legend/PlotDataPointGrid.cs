/*
 * Lazily materialises plot data points over a series by category grid, building each from the
 * tablix cell where a series member and a category member meet and caching it in the base
 * collection, which is sized SeriesCount by CategoriesCount.
 */
using System;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Rendering;
using GrapeCity.ActiveReports.Rendering.Data;
using DataSeries = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.DataSeries;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal sealed class PlotDataPointGrid : PointCollectionBase<IPlotDataPoint>
    {
        private PlotMember[] _serieslist;
        private PlotMember[] _categorylist;
        private PlotComponent _plot;

        public PlotDataPointGrid(PlotComponent plot, PlotMember[] serieslist, PlotMember[] categorylist)
            : base(plot.SeriesCount, plot.CategoriesCount)
        {
            _plot = plot;
            _serieslist = serieslist;
            _categorylist = categorylist;
        }

        /// <summary>
        /// A cached point is returned directly. A null member throws ArgumentOutOfRangeException,
        /// while an IndexOutOfRangeException from the cell lookup returns null without caching, so
        /// the lookup runs again on the next access.
        /// </summary>
        public override IPlotDataPoint this[int series, int category]
        {
            get
            {
                if (GetValue(series, category) == null)
                {
                    PlotMember serie = _serieslist[series];

                    if (serie == null)
                    {
                        throw new ArgumentOutOfRangeException("series");
                    }

                    PlotMember cate = _categorylist[category];

                    if (cate == null)
                    {
                        throw new ArgumentOutOfRangeException("category");
                    }
                    IDataScopeInternal cell;

                    try
                    {
                        cell = _plot.tablixData.GetCell(serie.DataMember, cate.DataMember);
                    }
                    catch (IndexOutOfRangeException)
                    {
                        return null;
                    }

                    // The series member's DefIndex selects the data series definition for the
                    // point; with no definitions a default DataSeries is used instead.
                    int groupdefindex = serie.DataMember.DefIndex;
                    DataSeries def = new DataSeries();

                    if (_plot.Definition.DataSeries.Count > 0)
                    {
                        def = _plot.Definition.DataSeries[groupdefindex];
                    }
					
                    SetValue(series, category, new PlotDataPoint(_plot, def, cell, cate, serie));
                }
                return GetValue(series, category);
            }
        }
        internal PlotMember[] SeriesMembers => _serieslist;

        internal PlotMember[] CategoryMembers => _categorylist;
    }
}
