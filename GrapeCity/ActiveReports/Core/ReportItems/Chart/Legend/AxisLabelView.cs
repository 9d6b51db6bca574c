/*
 * Serves as the title view of a category axis, because CategoryAxisView creates it as the title of
 * its axis. It picks a default vertical alignment from the parallel-axis title position, and it
 * clips to its own rectangle when the measured text overflows it. To arrange its labels, it
 * traverses the coordinate system and collects every visited axis that is a ChartSeries4. If the
 * owning axis sits at either end of that list, the label is placed around the owner's left edge;
 * otherwise it is placed within the given bounds.
 */
using System.Collections.Generic;
using System.Linq;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.ExpressionInfo;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class AxisLabelView : LayoutElementBase
	{
		public AxisLabelView(AxisView2 axisView)
			: base(axisView)
		{
		}

		protected override VAlign GetDefaultVAlign()
		{
			// A non-zero title position, or a missing parallel option that defaults to the same
			// table entry, selects the first alignment. Any zero position selects the other.
			AxisDefinition definition = (AxisDefinition)GetOwner()._getCoordinateSystemView()._getDefinition();
			int titlePosition = definition._getParallelAxisOption() != null
				? (int)definition._getParallelAxisOption().titlePosition
				: EmbeddedArrays.GetInt(0);
			if (titlePosition != 0)
			{
				return (VAlign)EmbeddedArrays.GetInt(0);
			}
			return (VAlign)EmbeddedArrays.GetInt(2);
		}

		protected override IRegion _getClipping()
		{
			IRectangle rectangle = this._rectangle();
			ISize measured = this._textView()._getMeasureInfo().Size;
			// The rectangle is clipped only when the measured text exceeds it by more than the
			// table threshold in either dimension. Otherwise the base clipping is used.
			if (measured.width - rectangle.width > EmbeddedArrays.GetDouble(61) || measured.height - rectangle.height > EmbeddedArrays.GetDouble(61))
			{
				return RegionBuilder.defaultRegionBuilder.buildRectangleRegion(rectangle.left, rectangle.top, rectangle.width, rectangle.height);
			}
			return base._getClipping();
		}

		protected override void ArrangeLabels(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
		{
			LabelTraversalState state = new LabelTraversalState();
			// The label keeps its measured width, and only its left edge is computed below.
			double width = measureResult.Size.width;
			state.Items = new List<ChartSeries4>();
			state.View = this.GetOwner();
			ICoordinateSystemView coordinateSystemView = state.View._getCoordinateSystemView();
			// Only a CoordinateSystemView2 is traversed, so any other view leaves Items empty.
			if (coordinateSystemView is CoordinateSystemView2 parallelView)
			{
				((IAxisViewTraverser)parallelView)._traverseAxisView<IHitItem>(new Handler2<IAxisView, IHitItem>(state.CollectMatchingItem), null);
			}
			double left;
			// The second check indexes back from Items.Count, so it tests the end of the traversal
			// order.
			if ((object)state.View == ArrayExtensions.Get(state.Items, EmbeddedArrays.GetInt(0))
				|| (object)state.View == ArrayExtensions.Get(state.Items, state.Items.Count - EmbeddedArrays.GetInt(1)))
			{
				left = state.View._rectangle().left - width / EmbeddedArrays.GetDouble(24);
				// An overflow past the right edge shifts the label left. For example, with
				// bounds.right 100, width 30 and left 80, the overflow of 10 gives left 70. The
				// left clamp below runs afterwards, so it wins when the label is wider than the
				// bounds.
				if (left + width > bounds.right)
				{
					left -= left + width - bounds.right;
				}
				if (left < bounds.left)
				{
					left = bounds.left;
				}
			}
			else
			{
				left = bounds.left + (bounds.width - width) / EmbeddedArrays.GetDouble(24);
			}
			base.ArrangeLabels(renderer, GeometryFactory.buildRectangle(left, bounds.top, width, bounds.height), context);
		}

		private sealed class LabelTraversalState
		{
			public IAxisView View;

			public List<ChartSeries4> Items;

			public LabelTraversalState()
			{
			}

			internal void CollectMatchingItem(IAxisView axisView, IHitItem hitItem)
			{
				// This tests the visited axis, so only visited axes that are ChartSeries4 are
				// appended.
				if (axisView is ChartSeries4)
				{
					// Append takes an array, so the matched axis is wrapped in a one-element
					// array.
					ChartSeries4[] added = new ChartSeries4[EmbeddedArrays.GetInt(1)];
					added[EmbeddedArrays.GetInt(0)] = axisView as ChartSeries4;
					ArrayExtensions.Append(this.Items, added);
				}
			}
		}
	}
}
