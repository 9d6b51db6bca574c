/*
 * Lays out a rankflow chart in two traversal passes over its flows. _layoutRankflowPlotView
 * measures the plot and derives a shared node size, the rank and flow title label sizes, the row
 * and column spacing, and the rectangle that holds the node columns. It then places the chart
 * title and the category titles, and for each flow maps every node value to a vertical position
 * and places that flow's rank and title labels on its row. RankflowLayoutContext carries the
 * computed geometry between the main method and the traversal callbacks, so every field must be
 * set before the callback that reads it runs.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class RankflowLayoutPolicy : RankflowLayoutPolicyBase
	{
		public new static readonly RankflowLayoutPolicy _defaultLayoutPolicy = new RankflowLayoutPolicy();

		public void _layoutRankflowPlotView(IChartRenderer renderer, IRectangle bounds, IRenderContext context, IRankflowLabelSource plot)
		{
			var layout = new RankflowLayoutContext();
			var option = ((IRankflowPlotHost)plot._getPlotDefinition())._getRankflowOption();
			layout.Owner = this;
			layout.Plot = renderer;
			layout.Context = context;
			var dataModel = plot._getParallelPlotDataModel();
			layout.CategoryValues = dataModel._getCategoryValues();
			var categoryCount = layout.CategoryValues.Length;
			// Too few categories to lay out leaves every view untouched.
			if (categoryCount <= EmbeddedArrays.GetInt(1))
			{
				return;
			}
			var seriesCount = dataModel._getSeriesList().Length;
			var width = option?.width;
			var height = option?.height;
			var measure = plot._measure(layout.Plot, GeometryFactory.buildSize(bounds.width, bounds.height));
			// Default node size; both dimensions use the same embedded value until the measured
			// sizes or options replace them.
			layout.NodeSize = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(84), EmbeddedArrays.GetDouble(84));
			if (measure._maxNodeSize != null || measure._maxFlowTitleSize != null || measure._maxCategoryTitleSize != null || width.HasValue)
			{
				layout.NodeSize.width = MathHelper.huw(
					measure._maxNodeSize?.width ?? EmbeddedArrays.GetDouble(0),
					measure._maxFlowTitleSize?.width ?? EmbeddedArrays.GetDouble(0),
					measure._maxCategoryTitleSize?.width ?? EmbeddedArrays.GetDouble(0),
					width ?? EmbeddedArrays.GetDouble(0));
			}
			if (measure._maxNodeSize != null || measure._maxFlowTitleSize != null)
			{
				layout.NodeSize.height = MathHelper.huv(
					measure._maxNodeSize?.height ?? EmbeddedArrays.GetDouble(0),
					measure._maxFlowTitleSize?.height ?? EmbeddedArrays.GetDouble(0));
			}
			if (height.HasValue)
			{
				// An explicit height option overrides the measured height, even one just taken
				// from the measured node or flow title.
				layout.NodeSize.height = height.Value;
			}
			// All three rank label slots share the node height, so each label row lines up with
			// its nodes; only their widths come from measurement.
			layout.HeadRankSize = GeometryFactory.buildSize(measure._maxHeadRankSize?.width ?? EmbeddedArrays.GetDouble(0), layout.NodeSize.height);
			layout.LeftRankSize = GeometryFactory.buildSize(measure._maxLeftRankSize?.width ?? EmbeddedArrays.GetDouble(0), layout.NodeSize.height);
			layout.RightRankSize = GeometryFactory.buildSize(measure._maxRightRankSize?.width ?? EmbeddedArrays.GetDouble(0), layout.NodeSize.height);
			layout.FlowTitleSize = measure._maxFlowTitleSize == null ? GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0)) : GeometryFactory.buildSize(layout.NodeSize.width, layout.NodeSize.height);
			// The first pass must run here: AdjustRankSize rewrites the rank widths and the flow
			// title width is clamped, and leftOffset, rightOffset and titleSize below all read
			// those widths.
			plot._traverseRankflowFlowView<TraverseState>(new Handler2<RankflowFlowView, TraverseState>(layout.ApplyFlowHeadLayout), new TraverseState());
			var titleHeight = MathHelper.huv(measure._titleSize?.height ?? EmbeddedArrays.GetDouble(0), measure._maxCategoryTitleSize?.height ?? EmbeddedArrays.GetDouble(0));
			var categoryTitleSize = GeometryFactory.buildSize(layout.NodeSize.width, titleHeight);
			var titleSize = GeometryFactory.buildSize(measure._titleSize?.width ?? EmbeddedArrays.GetDouble(0), titleHeight);
			if ((measure._maxHeadRankSize != null) || (measure._maxFlowTitleSize != null))
			{
				// Widens the chart title to span the per-flow head rank and flow title columns,
				// which LayoutFlowNodes places from the same left edge.
				titleSize.width = layout.HeadRankSize.width + layout.FlowTitleSize.width;
			}
			var rowSpace = option?.rowSpace;
			var separationSpace = option?.separationSpace;
			var columnSpace = option?.columnSpace;
			// Without an explicit rowSpace, the height left after the title and all node heights
			// is split evenly into gaps, one more than the embedded count added to seriesCount.
			layout.RowSpacing = rowSpace ?? (bounds.height - titleHeight - (layout.NodeSize.height) * seriesCount) / (seriesCount + EmbeddedArrays.GetInt(1));
			var separation = separationSpace ?? EmbeddedArrays.GetDouble(46);
			layout.Spacing = layout.NodeSize.height / EmbeddedArrays.GetDouble(24);
			var topOffset = titleHeight + layout.RowSpacing;
			// With an explicit rowSpace, plotHeight is already built from the content, so no
			// bottom margin is reserved.
			var bottomOffset = (rowSpace == null) ? layout.RowSpacing : EmbeddedArrays.GetDouble(0);
			var rightOffset = layout.RightRankSize.width > EmbeddedArrays.GetDouble(0) ? layout.RightRankSize.width + layout.Spacing : EmbeddedArrays.GetDouble(0);
			var leftOffset = EmbeddedArrays.GetDouble(0);
			if (titleSize.width > EmbeddedArrays.GetDouble(0))
			{
				leftOffset += titleSize.width;
				leftOffset += separation;
			}
			if (layout.LeftRankSize.width > EmbeddedArrays.GetDouble(0))
			{
				leftOffset += layout.LeftRankSize.width + layout.Spacing;
			}
			// An explicit columnSpace sizes the plot to its content, for example leftOffset 50,
			// columnSpace 20, 3 categories of width 40 and rightOffset 10 give 50 + 40 + 120 + 10
			// = 220; otherwise the full bounds width is used.
			var plotWidth = columnSpace != null ? (leftOffset + (double)columnSpace * (categoryCount - EmbeddedArrays.GetInt(1)) + categoryCount * layout.NodeSize.width + rightOffset) : (double)bounds.width;
			var plotHeight = rowSpace != null ? titleHeight + (seriesCount * (double)rowSpace + seriesCount * layout.NodeSize.height) : (double)bounds.height;
			layout.FlowRect = GeometryFactory.buildRectangle(bounds.left + leftOffset, bounds.top + topOffset, plotWidth - leftOffset - rightOffset, plotHeight - topOffset - bottomOffset);
			// Without columnSpace, the width left after the node columns is shared by the gaps
			// between them; the equality test keeps the divisor from reaching zero.
			layout.Gap = columnSpace != null ? (double)columnSpace : categoryCount == EmbeddedArrays.GetInt(1) ? EmbeddedArrays.GetDouble(0) : (layout.FlowRect.width - categoryCount * layout.NodeSize.width) / (categoryCount - EmbeddedArrays.GetInt(1));
			var titleView = plot._getRankflowTitleView();
			if (titleView != null)
			{
				var titleRect = GeometryFactory.buildRectangle(bounds.left, bounds.top, titleSize.width, titleSize.height);
				titleView._layout(layout.Plot, titleRect, layout.Context);
			}
			// Category titles start at FlowRect.left with node width, and LayoutCategoryTitle
			// advances by width plus Gap, which matches the node x formula in LayoutNodeValue so
			// each title sits over its column.
			layout.Layout = GeometryFactory.buildRectangle(layout.FlowRect.left, bounds.top, categoryTitleSize.width, categoryTitleSize.height);
			plot._traverseRankflowCategoryTitleView<TraverseState>(new Handler2<IMeasurable2, TraverseState>(layout.LayoutCategoryTitle), new TraverseState());
			// PlotRect spans the full plot width at FlowRect's height; flows and the head, title
			// and right rank labels are positioned against it.
			layout.PlotRect = GeometryFactory.buildRectangle(bounds.left, layout.FlowRect.top, plotWidth, layout.FlowRect.height);
			// Positions and Weights define the linear value-to-y mapping used by MapToPosition.
			// With several series the second anchor is the bottom inset; with one or none it is
			// one row below the first. Both inset by the same fraction of node height that
			// LayoutNodeValue later subtracts.
			layout.Positions = seriesCount <= EmbeddedArrays.GetInt(1) ? new List<double> { layout.PlotRect.top + layout.NodeSize.height / EmbeddedArrays.GetDouble(24), layout.PlotRect.top + layout.NodeSize.height / EmbeddedArrays.GetDouble(24) + layout.RowSpacing + layout.NodeSize.height } : new List<double> { layout.PlotRect.top + layout.NodeSize.height / EmbeddedArrays.GetDouble(24), layout.PlotRect.bottom - layout.NodeSize.height / EmbeddedArrays.GetDouble(24) };
			layout.Weights = seriesCount <= EmbeddedArrays.GetInt(1) ? new List<double> { EmbeddedArrays.GetDouble(1), EmbeddedArrays.GetDouble(24) } : new List<double> { EmbeddedArrays.GetDouble(1), (double)seriesCount };
			// Second pass: lays out nodes and labels flow by flow. The TraverseState object is
			// passed in as the IHitItem whose _index counts rows.
			plot._traverseRankflowFlowView<IHitItem>(new Handler2<RankflowFlowView, IHitItem>(layout.LayoutFlowNodes), new TraverseState());
		}

		/// <summary>
		/// Interpolates linearly between the two positions by the value's place between the two
		/// weights. For example, positions [100, 300], weights [1, 5] and value 3 give 200 / 4 * 2
		/// + 100 = 200. Null or NaN yields null, so the node is skipped.
		/// </summary>
		private double? MapToPosition(List<double> positions, List<double> weights, double? value)
		{
			if (!value.HasValue || NumberUtil.isNaN(value))
			{
				return null;
			}
			var start = ArrayExtensions.Get<double>(positions, EmbeddedArrays.GetInt(0));
			var end = ArrayExtensions.Get<double>(positions, EmbeddedArrays.GetInt(1));
			var current = value.Value;
			var low = ArrayExtensions.Get<double>(weights, EmbeddedArrays.GetInt(0));
			var high = ArrayExtensions.Get<double>(weights, EmbeddedArrays.GetInt(1));
			if (high == low)
			{
				// Equal weights would divide by zero, so a fixed fraction of the span is used
				// instead.
				return (end - start) / EmbeddedArrays.GetDouble(24) + start;
			}
			else
			{
				return (end - start) / (high - low) * (current - low) + start;
			}
		}

		/// <summary>
		/// Overwrites the width of the shared size in place, deriving it from the height. A
		/// stretched label is scaled by an embedded factor and may take textOption.width. Both
		/// modes then clamp to textOption.maxWidth, and the non-stretched mode ignores
		/// textOption.width.
		/// </summary>
		private void AdjustRankSize(ISize size, TextOption textOption, bool stretch)
		{
			var width = textOption?.width;
			var maxWidth = textOption?.maxWidth;
			if (stretch)
			{
				size.width = EmbeddedArrays.GetDouble(24) * MathHelper.huv(size.height, EmbeddedArrays.GetDouble(84));
				if (width != null)
				{
					size.width = (double)width;
				}
				if ((maxWidth != null) && (size.width > (double)maxWidth))
				{
					size.width = (double)maxWidth;
				}
			}
			else
			{
				size.width = MathHelper.huv(size.height, EmbeddedArrays.GetDouble(84));
				if ((maxWidth != null) && (size.width > (double)maxWidth))
				{
					size.width = (double)maxWidth;
				}
			}
		}

		/// <summary>
		/// Mutable state shared by _layoutRankflowPlotView and the traversal callbacks; the size
		/// objects are the same instances the first pass adjusts and the second pass reads.
		/// </summary>
		private sealed class RankflowLayoutContext
		{
			public RankflowLayoutPolicy Owner;
			public ISize HeadRankSize;
			public ISize FlowTitleSize;
			public ISize LeftRankSize;
			public ISize RightRankSize;
			public IChartRenderer Plot;
			public IRectangle Layout;
			public IRenderContext Context;
			public double Gap;
			public List<double> Positions;
			public List<double> Weights;
			public CategoryValue[] CategoryValues;
			public IRectangle FlowRect;
			public ISize NodeSize;
			public IRectangle PlotRect;
			public double RowSpacing;
			public double Spacing;
			public Handler2<NodeView, IHitItem> NodeHandler;

			internal void ApplyFlowHeadLayout(RankflowFlowView flow, TraverseState state)
			{
				var headRankView = flow._getFlowHeadRankView();
				if (headRankView != null)
				{
					Owner.AdjustRankSize(HeadRankSize, headRankView._getTextOption(), EmbeddedArrays.GetInt(1) != 0);
				}
				var titleView = flow._getFlowTitleView();
				if (titleView != null)
				{
					var textOption = titleView._getTextOption();
					var maxWidth = textOption?.maxWidth;
					if (maxWidth.HasValue && FlowTitleSize.width > (double)maxWidth.Value)
					{
						FlowTitleSize.width = (double)maxWidth.Value;
					}
				}
				var leftRankView = flow._getFlowLeftRankView();
				if (leftRankView != null)
				{
					Owner.AdjustRankSize(LeftRankSize, leftRankView._getTextOption(), EmbeddedArrays.GetInt(0) != 0);
				}
				var rightRankView = flow._getFlowRightRankView();
				if (rightRankView != null)
				{
					Owner.AdjustRankSize(RightRankSize, rightRankView._getTextOption(), EmbeddedArrays.GetInt(0) != 0);
				}
				// Sets the cancel flag on the traversal state at the end of the visit.
				state._cancel = EmbeddedArrays.GetInt(1) != 0;
			}

			internal void LayoutCategoryTitle(IMeasurable2 view, TraverseState state)
			{
				view._layout(Plot, Layout, Context);
				// Moves the shared rectangle's left edge past this title plus Gap, so the next
				// traversal call lands on the next column.
				Layout.left = Layout.right + Gap;
				state._index = state._index + EmbeddedArrays.GetDouble(1);
			}

			internal void LayoutFlowNodes(RankflowFlowView flow, IHitItem state)
			{
				var handler = NodeHandler;
				// The node handler delegate is created once and cached, then reused for every
				// flow.
				if (handler == null)
				{
					handler = NodeHandler = new Handler2<NodeView, IHitItem>(LayoutNodeValue);
				}
				flow._traverseNodeView<IHitItem>(handler, null);
				// The flow itself is laid out only after all of its nodes have had their
				// rectangles set.
				flow._layout(Plot, PlotRect, Context);
				// Row top follows the flow index, for example top 50, RowSpacing 10, node height
				// 30 and index 2 give 50 + 40 * 2 = 130.
				var top = PlotRect.top + (RowSpacing + NodeSize.height) * state._index;
				var headRankView = flow._getFlowHeadRankView();
				if (headRankView != null)
				{
					var headRankRect = GeometryFactory.buildRectangle(PlotRect.left, top, HeadRankSize.width, HeadRankSize.height);
					headRankView._layout(Plot, headRankRect, Context);
				}
				var titleView = flow._getFlowTitleView();
				if (titleView != null)
				{
					var titleRect = GeometryFactory.buildRectangle(PlotRect.left + HeadRankSize.width, top, FlowTitleSize.width, FlowTitleSize.height);
					titleView._layout(Plot, titleRect, Context);
				}
				var leftRankView = flow._getFlowLeftRankView();
				if (leftRankView != null)
				{
					// The left rank sits just left of FlowRect, separated by Spacing, filling the
					// LeftRankSize.width + Spacing reserved in leftOffset.
					var leftRankRect = GeometryFactory.buildRectangle(FlowRect.left - Spacing - LeftRankSize.width, top, LeftRankSize.width, LeftRankSize.height);
					leftRankView._layout(Plot, leftRankRect, Context);
				}
				var rightRankView = flow._getFlowRightRankView();
				if (rightRankView != null)
				{
					// The right rank is flush with PlotRect's right edge, inside the rightOffset
					// area.
					var rightRankRect = GeometryFactory.buildRectangle(PlotRect.right - RightRankSize.width, top, RightRankSize.width, RightRankSize.height);
					rightRankView._layout(Plot, rightRankRect, Context);
				}
				state._index = state._index + EmbeddedArrays.GetDouble(1);
			}

			internal void LayoutNodeValue(NodeView node, IHitItem state)
			{
				// A node whose value maps to null gets no rectangle and no layout call.
				var value = node._getValue()._value();
				var position = Owner.MapToPosition(Positions, Weights, value);
				if (position.HasValue)
				{
					var index = ArrayExtensions.indexOf<CategoryValue>(CategoryValues, node._getCategoryValue());
					// Column x comes from the category's index, for example left 100, node width
					// 40, Gap 20 and index 2 give 220.
					var x = FlowRect.left + (NodeSize.width + Gap) * index;
					var y = (double)position.Value - NodeSize.height / EmbeddedArrays.GetDouble(24);
					node._setRect(GeometryFactory.buildRectangle(x, y, NodeSize.width, NodeSize.height));
					node._layout(Plot, Context);
				}
			}
		}
	}
}
