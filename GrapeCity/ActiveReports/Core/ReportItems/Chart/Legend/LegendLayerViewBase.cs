/*
 * Arranges legends along the four sides of a plot area as the back legend layer. The constructor
 * asks each side's builder for a list view, defaulting to a PositionedLegendListViewBuilder for
 * that side, which yields null when no legend has that position. Layout carves each side's strip
 * off the bounds in the order left, right, top, bottom, returning what remains for the plot.
 * Render follows the same order, and hit testing runs in reverse.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.PageReportModel;
using GrapeCity.ActiveReports.Core.Rdl.Internal;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Core.Rendering.Internal;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LegendLayerViewBase : ChartElementBase2<IChartPlot>, ILegendLayerView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IDisposableResource
	{
		/// <summary>
		/// Any side view may be null when no legend has that position, so every member checks each
		/// one before use.
		/// </summary>
		private readonly ILegendListView leftListView;

		private readonly ILegendListView rightListView;

		private readonly ILegendListView topListView;

		private readonly ILegendListView bottomListView;

		public LegendLayerViewBase(IChartPlot plotArea, List<ILegendView> legends, ILegendListViewBuilder leftBuilder = null, ILegendListViewBuilder rightBuilder = null, ILegendListViewBuilder topBuilder = null, ILegendListViewBuilder bottomBuilder = null) : base(plotArea)
		{
			// A null builder selects the default for that side; for example, passing only a custom
			// topBuilder keeps the positioned defaults for left, right and bottom.
			if (leftBuilder == null)
			{
				ILegendListViewBuilder _options = new PositionedLegendListViewBuilder(LegendPosition.Left);
				leftBuilder = _options;
			}
			this.leftListView = leftBuilder._buildLegendListView(this, legends);
			if (rightBuilder == null)
			{
				ILegendListViewBuilder _options = new PositionedLegendListViewBuilder(LegendPosition.Right);
				rightBuilder = _options;
			}
			this.rightListView = rightBuilder._buildLegendListView(this, legends);
			if (topBuilder == null)
			{
				ILegendListViewBuilder _options = new PositionedLegendListViewBuilder(LegendPosition.Top);
				topBuilder = _options;
			}
			this.topListView = topBuilder._buildLegendListView(this, legends);
			if (bottomBuilder == null)
			{
				ILegendListViewBuilder _options = new PositionedLegendListViewBuilder(LegendPosition.Bottom);
				bottomBuilder = _options;
			}
			this.bottomListView = bottomBuilder._buildLegendListView(this, legends);
		}

		public virtual List<ILegendView> _getLegendViews()
		{
			List<ILegendView> _obj = new List<ILegendView>();
			if (this.leftListView != null)
			{
				_obj.AddRange(this.leftListView._legendViews());
			}
			if (this.rightListView != null)
			{
				_obj.AddRange(this.rightListView._legendViews());
			}
			if (this.topListView != null)
			{
				_obj.AddRange(this.topListView._legendViews());
			}
			if (this.bottomListView != null)
			{
				_obj.AddRange(this.bottomListView._legendViews());
			}
			return _obj;
		}

		public virtual IRectangle _layout(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
		{
			// The working rectangle starts as a clone of bounds and shrinks as each side takes its
			// strip, so each side is laid out in what the earlier sides left.
			IRectangle rectangle = bounds.clone();
			if (this.leftListView != null)
			{
				this.leftListView._layout(renderer, rectangle, context);
				// The left strip moves the left edge and narrows the width: bounds at left 0 with
				// width 500 and a 100-wide left legend leave left 100, width 400.
				rectangle.left += this.leftListView._getRectangle().width;
				rectangle.width -= this.leftListView._getRectangle().width;
			}
			if (this.rightListView != null)
			{
				this.rightListView._layout(renderer, rectangle, context);
				// The right strip only narrows the width; continuing the example, a 50-wide right
				// legend leaves left 100, width 350.
				rectangle.width -= this.rightListView._getRectangle().width;
			}
			// Top and bottom are laid out after left and right, so their strips span only the
			// width between the side legends.
			if (this.topListView != null)
			{
				this.topListView._layout(renderer, rectangle, context);
				// The top strip moves the top edge down and reduces the height, while the bottom
				// strip below only reduces the height.
				rectangle.top += this.topListView._getRectangle().height;
				rectangle.height -= this.topListView._getRectangle().height;
			}
			if (this.bottomListView != null)
			{
				this.bottomListView._layout(renderer, rectangle, context);
				rectangle.height -= this.bottomListView._getRectangle().height;
			}
			// The remainder is the area left for the plot.
			return rectangle;
		}

		public override void _render(IChartRenderer renderer, IRenderContext context)
		{
			// Draws only on the pass whose z-level matches this view's.
			if (base._zLevel != context._currentZLevel)
			{
				return;
			}
			if (this.leftListView != null)
			{
				this.leftListView._render(renderer, context);
			}
			if (this.rightListView != null)
			{
				this.rightListView._render(renderer, context);
			}
			if (this.topListView != null)
			{
				this.topListView._render(renderer, context);
			}
			if (this.bottomListView != null)
			{
				this.bottomListView._render(renderer, context);
			}
		}

		public virtual IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
		{
			if (base._zLevel != zLevel)
			{
				return null;
			}
			IHitTestResult result = null;
			// Sides are tested in reverse of their drawing order, bottom first and left last, and
			// the first hit is returned.
			if (this.bottomListView != null)
			{
				result = this.bottomListView._hitTest(point, zLevel, filter);
				if (result != null)
				{
					return result;
				}
			}
			if (this.topListView != null)
			{
				result = this.topListView._hitTest(point, zLevel, filter);
				if (result != null)
				{
					return result;
				}
			}
			if (this.rightListView != null)
			{
				result = this.rightListView._hitTest(point, zLevel, filter);
				if (result != null)
				{
					return result;
				}
			}
			if (this.leftListView != null)
			{
				result = this.leftListView._hitTest(point, zLevel, filter);
				if (result != null)
				{
					return result;
				}
			}
			return null;
		}

		public override IInterfaceQueryable queryInterface(string name)
		{
			if (name == "LegendViewManagerModel")
			{
				return this;
			}
			return null;
		}

		public IChartPlot _getPlotAreaView()
		{
			return base._owner;
		}

		/// <summary>
		/// Disposes each side view that exists.
		/// </summary>
		public virtual void dispose()
		{
			if (this.leftListView != null)
			{
				this.leftListView.dispose();
			}
			if (this.rightListView != null)
			{
				this.rightListView.dispose();
			}
			if (this.topListView != null)
			{
				this.topListView.dispose();
			}
			if (this.bottomListView != null)
			{
				this.bottomListView.dispose();
			}
		}
	}
}
