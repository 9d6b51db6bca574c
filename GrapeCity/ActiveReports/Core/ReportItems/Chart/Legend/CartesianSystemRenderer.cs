/*
 * Draws a Cartesian coordinate system by handing the work to the container it was built with. When
 * the view can scroll, the drawing is wrapped in a named renderer group whose region is this
 * view's rectangle.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CartesianSystemRenderer : CoordinateSystemViewBase<ICartesianSystemContainer>, ICartesianSystemRenderable, IPlotListView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IScrollableView, IBoundable, ILayoutable
	{
		public CartesianSystemRenderer(ICartesianSystemContainer a) : base(a)
		{
		}

		/// <summary>
		/// When scrolling is possible, the container's drawing is deferred into a callback that
		/// drawGroup runs inside the rectangle region. Otherwise the container draws directly with
		/// the given context. Either way the container's _renderCartesianSystem does the actual
		/// work.
		/// </summary>
		public void _renderCartesianSystem(IChartRenderer a, IRenderContext b)
		{
			CartesianSystemRenderer.RenderCallbackContext context = new CartesianSystemRenderer.RenderCallbackContext();
			context.Owner = this;
			context.Context = b;
			if (_canScroll())
			{
				IRectangle rectangle = _getRectangle();
				string text = ResourceStrings.LookupString("", 59775);
				IShapeRegion region = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(rectangle.left, rectangle.top, rectangle.width, rectangle.height);
				a.drawGroup(text, region, null, new ChartViewAction(context.RenderWithContext));
				return;
			}
			_owner._renderCartesianSystem(a, context.Context);
		}

		/// <summary>
		/// Captures the owner and render context, because drawGroup's callback receives only the
		/// renderer and still needs the original context.
		/// </summary>
		private sealed class RenderCallbackContext
		{
			internal void RenderWithContext(IChartRenderer c)
			{
				this.Owner._owner._renderCartesianSystem(c, this.Context);
			}

			public CartesianSystemRenderer Owner;

			public IRenderContext Context;
		}
	}
}
