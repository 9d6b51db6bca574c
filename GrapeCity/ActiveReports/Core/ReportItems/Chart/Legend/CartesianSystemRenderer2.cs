/*
 * Draws the plot content of a Cartesian coordinate system on behalf of its owner view, and only on
 * the render pass for its own z level. When the view can scroll, the owner's drawing is wrapped in
 * a group whose region is this renderer's rectangle.
 */
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Drawing;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CartesianSystemRenderer2 : CoordinateSystemViewBase<ICartesianCoordinateSystemView>, ICartesianSystemRendering, IPlotListView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IScrollableView, IBoundable, ILayoutable
	{
		public CartesianSystemRenderer2(ICartesianCoordinateSystemView owner) : base(owner)
		{
		}

		public void _renderCartesianSystem(IChartRenderer canvas, IRenderContext renderContext)
		{
			// Skips every pass for another z level, so the content is drawn once.
			if (base._zLevel != renderContext._currentZLevel)
			{
				return;
			}
			// When not scrollable, the owner draws straight onto the canvas with no group.
			if (!base._canScroll())
			{
				this._owner._renderCartesianSystem(canvas, renderContext);
				return;
			}
			IRectangle region = base._getRectangle();
			string id = ResourceStrings.LookupString("", 61687);
			// The group region takes its left, top, width and height from the current layout
			// rectangle.
			IShapeRegion parent = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(new double?(region.left), new double?(region.top), new double?(region.width), new double?(region.height));
			canvas.drawGroup(id, parent, null, delegate (IChartRenderer container)
			{
				this._owner._renderCartesianSystem(container, renderContext);
			});
		}
	}
}
