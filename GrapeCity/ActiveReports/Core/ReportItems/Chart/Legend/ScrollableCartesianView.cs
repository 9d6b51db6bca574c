/*
 * Scroll container for a Cartesian view. The container is sized from the plot list's rectangle and
 * logical size, and each scroll moves the plot list and both axes collections together.
 */
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Drawing;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ScrollableCartesianView<T> : ScrollableContainerBase<T> where T : ICartesianCoordinateSystemView
	{
		public ScrollableCartesianView(T coordinateSystem, bool isXAxisScrollable, bool isYAxisScrollable) : base(coordinateSystem, isXAxisScrollable, isYAxisScrollable)
		{

		}

		protected override ScrollContainer CreateContainer(bool isXAxisScrollable, bool isYAxisScrollable)
		{
			// The visible rectangle is used for both box arguments, while the logical size gives
			// the full content extent to scroll over.
			IRectangle borderBox = this.source._getPlotListView()._getRectangle();
			return ScrollableContainerFactory._buildScrollableContainer(this, (IView)this.source, borderBox, borderBox, this.source._getPlotListView()._getLogicSize(), isXAxisScrollable, isYAxisScrollable);
		}

		/// <summary>
		/// The same x and y go to the plot list and to both axes collections, so axes stay aligned
		/// with the scrolled plot content.
		/// </summary>
		public override void _scrollTo(double x, double y)
		{
			this.source._getPlotListView()._scrollTo(x, y);
			this.source._horizontalAxesView()._scrollTo(x, y);
			this.source._verticalAxesView()._scrollTo(x, y);
		}
	}
}
