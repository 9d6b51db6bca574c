/*
 * Series view for waterfall series that picks the point view class for each new point from the
 * axis mode. Polygonal gives WaterfallPositivePointView, Radial gives WaterfallNegativePointView,
 * and any other mode gives WaterfallTotalPointView.
 */
using System;
using GrapeCity.DataVisualization.Core.Font;
using GrapeCity.DataVisualization.Mathematics;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class WaterfallPointFactory<TDefinition, TGroupView> : BarSeriesViewBase<TDefinition, TGroupView> where TDefinition : IWaterfallPlotDefinition where TGroupView : CartesianGroupView, IDefinitionProvider<TDefinition>
	{
		public WaterfallPointFactory(TGroupView groupView, SeriesData seriesData) : base(groupView, seriesData)
		{
		}

		protected override IFunnelLayout CreatePointView(ICartesianSeriesView seriesView, CartesianPointData pointData)
		{
			GrapeCity.DataVisualization.Options.AxisMode axisMode = _getAxisMode();
			if (axisMode == GrapeCity.DataVisualization.Options.AxisMode.Polygonal)
			{
				// The index is the number of point views already in the series, so the first point
				// gets 0 and each later point the next number.
				return new WaterfallPositivePointView(seriesView, pointData, seriesView._getCartesianPointViews().Count, GetCartesianPlotView()._pointViewLayouter);
			}
			if (axisMode == GrapeCity.DataVisualization.Options.AxisMode.Radial)
			{
				return new WaterfallNegativePointView(seriesView, pointData, seriesView._getCartesianPointViews().Count, GetCartesianPlotView()._pointViewLayouter);
			}
			return new WaterfallTotalPointView(seriesView, pointData, seriesView._getCartesianPointViews().Count, GetCartesianPlotView()._pointViewLayouter);
		}
	}
}
