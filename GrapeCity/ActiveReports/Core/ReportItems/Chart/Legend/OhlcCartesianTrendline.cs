/*
 * Two trendline views for OHLC charts that change only the data hook of their bases, feeding
 * values from one price component of the slice's candles. OhlcCartesianTrendline wraps an
 * IndicatorBase, and OhlcTrendlineSeries wraps a CurveFitBase plus a forecast option. Both read
 * their data through OhlcTrendlineDataExtractor, using the owner's cartesian plot view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OhlcCartesianTrendline<T0, T1, T2> : CartesianTrendline<T0, T1, T2>
        where T0 : IChartData
        where T1 : IChartSeries
        where T2 : ITrendlineOwner, IDefinitionProvider<T1>, IDataSource<T0>
    {
        public OhlcCartesianTrendline(T2 viewArea, GroupView parent, PointGroupDescriptor ps, IndicatorBase ownerView) :
            base(viewArea, parent, ps, ownerView)
        {
        }

        protected override IChartSeriesData __n5f4ccc7f5a249fe3e80d6add(PointGroupDescriptor ps)
        {
            // The slice's value field names the component. Any name other than high, low, open or
            // close yields no values unless nulls are shown as zeros.
            return OhlcTrendlineDataExtractor.extract(_owner._getCartesianPlotView(), ps, ps._valueField());
        }
    }

    internal class OhlcTrendlineSeries<T0, T1, T2> : TrendlineSeries<T0, T1, T2>
        where T0 : IChartData
        where T1 : IChartSeries
        where T2 : ITrendlineOwner, IDefinitionProvider<T1>, IDataSource<T0>
    {
        public OhlcTrendlineSeries(T2 viewArea, GroupView parent, PointGroupDescriptor ps, CurveFitBase ownerView, ForecastOption regressionOption) :
            base(viewArea, parent, ps, ownerView, regressionOption)
        {
        }

        protected override IChartSeriesData __n5f4ccc7f5a249fe3e80d6add(PointGroupDescriptor ps)
        {
            return OhlcTrendlineDataExtractor.extract(_owner._getCartesianPlotView(), ps, ps._valueField());
        }
    }
}
