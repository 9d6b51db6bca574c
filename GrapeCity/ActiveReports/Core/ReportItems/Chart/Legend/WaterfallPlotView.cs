/*
 * Bar chart view for waterfall plots; each group of series is built as a WaterfallSeriesFactory,
 * which in turn builds the waterfall series and their points.
 */
using GrapeCity.DataVisualization.Core.Font;
using GrapeCity.DataVisualization.Rendering;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Mathematics;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class WaterfallPlotView<THost, TDefinition> : BarChartView<THost, TDefinition>, BarPlotView, CartesianPlotView3, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection, ISwapAxesProvider, IAxisModeProvider, IWaterfallPlotView where THost : ICoordinateSystemHostView where TDefinition : IWaterfallPlotDefinition
	{
		public WaterfallPlotView(THost host, TDefinition definition, CartesianPlotDataModel dataModel) : base(host, definition, dataModel)
		{
		}

		protected override CartesianGroupView CreateSeriesView(CartesianGroupData groupData, int index)
		{
			// The group index is not used.
			return new WaterfallSeriesFactory<TDefinition, WaterfallPlotView<THost, TDefinition>>(this, groupData);
		}

		/// <summary>
		/// The cast matches because TDefinition is constrained to IWaterfallPlotDefinition.
		/// </summary>
		public IWaterfallPlotDefinition _getWaterfallPlotDefinition()
		{
			return (IWaterfallPlotDefinition)_definition;
		}

		/// <summary>
		/// Bars are rectangles only in Cartesian axis mode; every other mode returns false.
		/// </summary>
		public override bool _isRectangleBar()
		{
			return _getAxisMode() == AxisMode.Cartesian;
		}
	}
}
