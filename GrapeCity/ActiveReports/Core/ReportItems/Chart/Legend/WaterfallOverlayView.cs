/*
 * Overlay on a bar plot that adds waterfall connectors. After the base builds its overlay items,
 * one WaterfallConnectorOverlay per group view is added with this view as owner. It also supplies
 * the connectors' default style, a stroke built with color #404040.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class WaterfallOverlayView<TPlotView, TData, TDefinition> : PlotViewBase<TPlotView, TData, TDefinition>, IOverlayView, IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, IWaterfallPlotHost where TPlotView : BarPlotView where TData : ChartDataSource where TDefinition : IOverlayDefinition, IDataSource<TData>
	{
		public WaterfallOverlayView(TPlotView plotView, TDefinition definition) : base(plotView, definition)
		{
		}

		protected virtual void AddItemViews(GroupView groupView)
		{
			WaterfallConnectorOverlay<TData, TDefinition, WaterfallOverlayView<TPlotView, TData, TDefinition>> connectorOverlay = new WaterfallConnectorOverlay<TData, TDefinition, WaterfallOverlayView<TPlotView, TData, TDefinition>>(this, groupView);
			_itemViews().Add(connectorOverlay);
		}

		protected override IStyle2 CreateDefaultStyle()
		{
			return StyleBuilder._buildStrokeStyle(default(double?), "#404040", new double?(1));
		}

		public override void _buildOverlayItemViews()
		{
			base._buildOverlayItemViews();
			foreach (GroupView groupView in _getGroupViews())
			{
				AddItemViews(groupView);
			}
		}

		/// <summary>
		/// Left empty, so this overlay does no data processing of its own.
		/// </summary>
		public override void useData()
		{
		}
	}
}
