/*
 * Plot view for parallel charts that builds on RadialSeriesViewBase and differs only in the series
 * views it creates. ParallelPlotModel.CreateViewCore constructs it with the coordinate host, the
 * plot model and a ChartContext3, and the constructor hands all three to the base unchanged.
 */
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart.Components.Layout;
using GrapeCity.DataVisualization.Chart.Components.Models;
using GrapeCity.DataVisualization.Chart.Components.Options;
using GrapeCity.DataVisualization.Chart.Components.Renders;
using GrapeCity.DataVisualization.Chart.Components.Renders.SVGRenders;
using GrapeCity.DataVisualization.Chart.Components.Views;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Chart.PlotView.SeriesViews;
using GrapeCity.DataVisualization.Chart.Primitives;
using GrapeCity.DataVisualization.Chart.Utilities;
using GrapeCity.DataVisualization.Chart.Layout.Builder;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Drawing.Animation;
using GrapeCity.DataVisualization.Drawing.Animation.Easing;
using GrapeCity.DataVisualization.Chart.Components.Renders.Utilities;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ParallelSeriesView2<THost, TDefinition> : RadialSeriesViewBase<THost, TDefinition, ParallelSeriesView>, IAxisAware, ParallelPlotView, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection, ISwapAxesProvider, ISeriesConfig
		where THost : ICoordinateSystemHostView where TDefinition : PlotDefinition2
	{
		public ParallelSeriesView2(THost host, TDefinition definition, ChartContext3 context)
			: base(host, definition, context)
		{
		}

		/// <summary>
		/// Each DataSeries2 gets a ParallelLineSeries with this view as its owner and that data
		/// series as its model, so all series of this plot share one series type.
		/// </summary>
		protected override ParallelSeriesView CreateSeriesView(DataSeries2 series) {
			return new ParallelLineSeries<TDefinition,ParallelSeriesView2<THost,TDefinition>>(this, series);
		}
	}
}
