/*
 * Creates, measures and places the text labels of a rankflow chart. RankflowLabel narrows the
 * measuring size by the option's fixed height and max width. It then hands the label and its
 * measured size to RankflowLayoutPolicy2, which places the text view inside or outside the given
 * bounds according to the option's position, placement and offset. RankflowLabelBase holds the
 * label text and option, builds its text view on first use and reuses that view for measuring,
 * layout, clipping, rotation and rendering. RankflowViewCollector gathers the labels to show,
 * choosing by the option's scope between the owner's title, the category titles and one of four
 * per-flow views.
 */
using System.Collections.Generic;
using System;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Core.Rdf.Expr;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class RankflowLabel : RankflowLabelBase<IRankflowLabelSource>
	{
		public RankflowLabel(IRankflowLabelSource owner, string label, TextOption option) : base(owner, label, option)
		{
		}
		/// <summary>
		/// A fixed height replaces the available height, and maxWidth only ever narrows the
		/// available width, never widens it.
		/// </summary>
		public override IMeasureResult _measure(IChartRenderer renderer, ISize availableSize)
		{
			// The available size is cloned so the height and width changes below don't alter the
			// caller's object.
			var size = availableSize.clone();
			var height = textOption == null ? default(System.Nullable<double>) : textOption.height;
			var maxWidth = textOption == null ? default(System.Nullable<double>) : textOption.maxWidth;
			if (height.HasValue)
			{
				size.height = height.Value;
			}
			if (maxWidth.HasValue)
			{
				size.width = MathHelper.Min(size.width, maxWidth.Value);
			}
			var result = base._measure(renderer, size);
			// The height is forced again on the result, so a fixed height wins whatever the text
			// measures. For example, an available size of 200×50 with height 20 and maxWidth 120
			// is measured within 120×20 and reports a height of 20.
			if (height.HasValue)
			{
				result.Size.height = height.Value;
			}
			return result;
		}
		protected override void LayoutLabel(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
		{
			var maxWidth = textOption == null ? default(System.Nullable<double>) : textOption.maxWidth;
			// The width is the bounds width capped by maxWidth when it is set, and by a stored
			// constant otherwise; bounds of 300 with a maxWidth of 120 give 120.
			double width = MathHelper.Min(bounds.width, (!maxWidth.HasValue ? 0 : 1) != 0 ? maxWidth.Value : EmbeddedArrays.GetDouble(31));
			// Measuring goes through the virtual _measure, so the height and width rules of
			// RankflowLabel apply here as well.
			var size = _measure(renderer, GeometryFactory.buildSize(width, EmbeddedArrays.GetDouble(31))).Size;
			// A narrower measured text is widened to the full width, so the layout policy always
			// works with at least that width.
			if (size.width < width)
			{
				size.width = width;
			}
			// The label row keeps the left edge, top edge and width of the bounds but takes the
			// measured height.
			var labelBounds = GeometryFactory.buildRectangle(bounds.left, bounds.top, bounds.width, size.height);
			RankflowLayoutPolicy2._defaultLayoutPolicy._layoutRankflowLableView(renderer, labelBounds, context, this, size);
		}
	}
	/// <summary>
	/// The overlap flag is set from outside through _setOverlap and, when it is true, decides
	/// _isVisible before anything else is checked.
	/// </summary>
	internal abstract class RankflowLabelBase<T0> : ChartElementBase2<T0>, IMeasurable2, IRotatableLabelView, ITextLabelView, IView, IInterfaceQueryable, IHitTestable where T0 : IView
	{
		private System.Nullable<bool> overlap;
		private ITextView textView;
		protected readonly string text;
		protected readonly TextOption textOption;
		protected abstract void LayoutLabel(IChartRenderer renderer, IRectangle bounds, IRenderContext context);
		public RankflowLabelBase(T0 owner, string label, TextOption option) : base(owner)
		{
			text = label;
			textOption = option;
			overlap = default(System.Nullable<bool>);
			textView = null;
		}
		/// <summary>
		/// When the option, its text style or the overflow setting is missing, a stored default
		/// overflow value is used.
		/// </summary>
		private GrapeCity.DataVisualization.Options.TextOverflow _resolveOverflow(TextOption option)
		{
			var overflow = option == null || option.textStyle == null ? default(System.Nullable<GrapeCity.DataVisualization.Options.TextOverflow>) : option.textStyle.overflow;
			if (overflow.HasValue)
			{
				return overflow.Value;
			}
			return (GrapeCity.DataVisualization.Options.TextOverflow)EmbeddedArrays.GetInt(0);
		}
		private System.Nullable<GrapeCity.DataVisualization.Options.HAlign> _resolveAlignment(TextOption option)
		{
			if (option == null || option.textStyle == null)
			{
				return default(System.Nullable<GrapeCity.DataVisualization.Options.HAlign>);
			}
			return option.textStyle.alignment;
		}
		private System.Nullable<double> _resolveAngle(TextOption option)
		{
			if (option == null)
			{
				return default(System.Nullable<double>);
			}
			return option.angle;
		}
		/// <summary>
		/// Starts from an empty style, applies the defaults, then the option's text style and its
		/// style, in that order; with no option only the defaults remain.
		/// </summary>
		protected virtual IStyle2 BuildTextStyle(TextOption option)
		{
			var style = StyleBuilder._buildStyle(default(System.Nullable<double>), null, default(System.Nullable<double>), null, default(System.Nullable<double>), null, default(System.Nullable<bool>));
			StyleBuilder._applyAllStyle(style, _getDefaultStyle());
			if (option != null)
			{
				ChartStyleConverter._applyTextStyleOption(style, option.textStyle);
				ChartStyleConverter._applyDataLabelStyleFromStyleOption(style, textOption.style);
			}
			return style;
		}
		protected virtual IStyle2 _getDefaultStyle()
		{
			return ChartDefaults._defaultTextStyle();
		}
		/// <summary>
		/// Clips only when overflow is set explicitly to the same stored value that
		/// _resolveOverflow uses as its default, and only once the text view exists. An unset
		/// overflow or a text view not yet built gives null and no clipping.
		/// </summary>
		protected override IRegion _getClipping()
		{
			var overflow = textOption == null || textOption.textStyle == null ? default(System.Nullable<GrapeCity.DataVisualization.Options.TextOverflow>) : textOption.textStyle.overflow;
			if (overflow.HasValue)
			{
				var clippedOverflow = (GrapeCity.DataVisualization.Options.TextOverflow)EmbeddedArrays.GetInt(0);
				if (overflow.GetValueOrDefault() == clippedOverflow & overflow.HasValue)
				{
					if (textView != null)
					{
						var rectangle = textView._getRectangle();
						// A width or height not above a stored floor is replaced by that floor
						// before the region is built.
						return RegionBuilder.defaultRegionBuilder.buildRectangleRegion(new System.Nullable<double>(rectangle.left), new System.Nullable<double>(rectangle.top), new System.Nullable<double>(rectangle.width > EmbeddedArrays.GetDouble(0) ? rectangle.width : EmbeddedArrays.GetDouble(0)), new System.Nullable<double>(rectangle.height > EmbeddedArrays.GetDouble(0) ? rectangle.height : EmbeddedArrays.GetDouble(0)));
					}
				}
			}
			return null;
		}
		public override bool _isVisible()
		{
			// An overlap of true settles visibility at once with a value fixed by a stored
			// constant; null or false falls through to the normal checks.
			if (_getOverlap().HasValue)
			{
				if (_getOverlap().Value)
				{
					return EmbeddedArrays.GetInt(0) != 0;
				}
			}
			var visible = base._isVisible();
			if (visible)
			{
				// Null or empty text is shown only when the option sets showNullRankflowLabel;
				// with no option it stays hidden.
				if (text == null || text == "")
				{
					return textOption != null && textOption.showNullRankflowLabel;
				}
			}
			return visible;
		}
		public TextOption _getTextOption()
		{
			return textOption;
		}
		public ITextView _getTextView()
		{
			// The text view is created on first use and cached, so the overflow, alignment and
			// style built from textOption are fixed from then on.
			if (textView == null)
			{
				// Horizontal and vertical alignment come from stored constants, while the option's
				// own alignment is passed in a separate argument.
				textView = new TextLabelShape(this, text, _resolveOverflow(textOption), null, (GrapeCity.DataVisualization.Options.HAlign)EmbeddedArrays.GetInt(1), (GrapeCity.DataVisualization.Options.VAlign)EmbeddedArrays.GetInt(1), BuildTextStyle(textOption), null, _resolveAlignment(textOption), null);
			}
			return textView;
		}
		public virtual IMeasureResult _measure(IChartRenderer renderer, ISize availableSize)
		{
			return _getTextView()._measure(renderer, availableSize);
		}
		public void _layout(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
		{
			LayoutLabel(renderer, bounds, context);
		}
		protected override void RenderCore(IChartRenderer renderer, IRenderContext context)
		{
			var view = _getTextView();
			var angle = _resolveAngle(textOption);
			// Only a set, nonzero angle rotates the view, and the rotation turns about the center
			// of the view's rectangle.
			if (angle.HasValue && !(angle.GetValueOrDefault() == EmbeddedArrays.GetDouble(0)))
			{
				var center = view._getRectangle().center;
				var transform = TransformHelper._buildRotateMatrix(HashHelper._degreeToRadian(angle.Value), center);
				view._transform = transform;
			}
			else
			{
				// Clearing the transform drops any rotation set on the cached view by an earlier
				// render.
				view._transform = null;
			}
			view._render(renderer, context);
		}
		public System.Nullable<bool> _getOverlap()
		{
			return overlap;
		}
		public void _setOverlap(System.Nullable<bool> value)
		{
			overlap = value;
		}
		public IRotatedRectShape _getRotatedRectangle()
		{
			var rectangle = _getTextView()._getRectangle();
			var angle = _resolveAngle(textOption);
			double centerX = rectangle.center.x;
			double centerY = rectangle.center.y;
			double width = rectangle.width;
			double height = rectangle.height;
			// A missing angle falls back to a stored constant, and the angle is converted from
			// degrees before the rectangle is built.
			return new RotatedRectangle(centerX, centerY, width, height, HashHelper._degreeToRadian(!angle.HasValue ? EmbeddedArrays.GetDouble(0) : angle.Value));
		}
		public string _getText()
		{
			return text;
		}
		public IHitTestResult _hitTest(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter)
		{
			// Labels never report a hit, so hit testing passes through them.
			return null;
		}
	}
	internal class RankflowLayoutPolicy2 : LayoutPolicyBase
	{
		/// <summary>
		/// Places the label's text view relative to bounds. The position value chooses a side
		/// relative to the nearer edge, and placement chooses which edge of the bounds the label
		/// attaches to. Every branch lays out a rectangle of exactly the measured size.
		/// </summary>
		public void _layoutRankflowLableView(IChartRenderer renderer, IRectangle bounds, IRenderContext context, IMeasurable2 label, ISize size)
		{
			var option = label._getTextOption();
			var view = label._getTextView();
			var center = bounds.center;
			// A missing option gives a stored default offset, and a missing position or option
			// gives a stored default position.
			double offset = option != null ? option.offset : EmbeddedArrays.GetDouble(0);
			int position;
			if (option != null && option.position.HasValue)
			{
				position = (int)option.position.Value;
			}
			else
			{
				position = EmbeddedArrays.GetInt(2);
			}
			var textPosition = (GrapeCity.DataVisualization.Options.TextPosition)position;
			var placement = (GrapeCity.DataVisualization.Options.Placement)(option != null ? (int)option.placement : EmbeddedArrays.GetInt(0));
			// The stored default position and the value 0 both place the label over the middle of
			// bounds, ignoring placement and offset; when the size equals the bounds exactly, the
			// bounds object itself is reused.
			if ((int)textPosition == EmbeddedArrays.GetInt(2) || (int)textPosition == 0)
			{
				var labelBounds = size.width == bounds.width && size.height == bounds.height ? bounds : GeometryFactory.buildRectangle(center.x - size.width / EmbeddedArrays.GetDouble(24), center.y - size.height / EmbeddedArrays.GetDouble(24), size.width, size.height);
				view._layout(renderer, labelBounds, context);
				return;
			}
			// This placement attaches to bounds.left: the position checked next puts the label
			// offset inward from that edge, and any other position puts it offset outside to the
			// left.
			if ((int)placement == EmbeddedArrays.GetInt(1))
			{
				if ((int)textPosition == EmbeddedArrays.GetInt(14))
				{
					view._layout(renderer, GeometryFactory.buildRectangle(bounds.left + offset, center.y - size.height / EmbeddedArrays.GetDouble(24), size.width, size.height), context);
					return;
				}
				view._layout(renderer, GeometryFactory.buildRectangle(bounds.left - offset - size.width, center.y - size.height / EmbeddedArrays.GetDouble(24), size.width, size.height), context);
				return;
			}
			// This placement attaches to bounds.right: the checked position sets the label's right
			// edge offset inside that edge, and any other position starts it offset beyond.
			if ((int)placement == EmbeddedArrays.GetInt(14))
			{
				if ((int)textPosition == EmbeddedArrays.GetInt(14))
				{
					view._layout(renderer, GeometryFactory.buildRectangle(bounds.right - offset - size.width, center.y - size.height / EmbeddedArrays.GetDouble(24), size.width, size.height), context);
					return;
				}
				view._layout(renderer, GeometryFactory.buildRectangle(bounds.right + offset, center.y - size.height / EmbeddedArrays.GetDouble(24), size.width, size.height), context);
				return;
			}
			// This placement attaches to bounds.top: the checked position puts the label offset
			// below the top edge, and any other position puts it offset above.
			if ((int)placement == EmbeddedArrays.GetInt(2))
			{
				if ((int)textPosition == EmbeddedArrays.GetInt(14))
				{
					view._layout(renderer, GeometryFactory.buildRectangle(center.x - size.width / EmbeddedArrays.GetDouble(24), bounds.top + offset, size.width, size.height), context);
					return;
				}
				view._layout(renderer, GeometryFactory.buildRectangle(center.x - size.width / EmbeddedArrays.GetDouble(24), bounds.top - offset - size.height, size.width, size.height), context);
				return;
			}
			// This placement attaches to bounds.bottom: the checked position puts the label's
			// lower edge offset above the bottom edge, and any other position puts it offset
			// below.
			if ((int)placement == EmbeddedArrays.GetInt(19))
			{
				if ((int)textPosition == EmbeddedArrays.GetInt(14))
				{
					view._layout(renderer, GeometryFactory.buildRectangle(center.x - size.width / EmbeddedArrays.GetDouble(24), bounds.bottom - offset - size.height, size.width, size.height), context);
					return;
				}
				view._layout(renderer, GeometryFactory.buildRectangle(center.x - size.width / EmbeddedArrays.GetDouble(24), bounds.bottom + offset, size.width, size.height), context);
				return;
			}
			// With any other placement, the checked position puts the label offset below
			// bounds.bottom, and any other position puts it offset above bounds.top.
			if ((int)textPosition == EmbeddedArrays.GetInt(14))
			{
				view._layout(renderer, GeometryFactory.buildRectangle(center.x - size.width / EmbeddedArrays.GetDouble(24), bounds.bottom + offset, size.width, size.height), context);
				return;
			}
			view._layout(renderer, GeometryFactory.buildRectangle(center.x - size.width / EmbeddedArrays.GetDouble(24), bounds.top - offset - size.height, size.width, size.height), context);
		}
		public RankflowLayoutPolicy2()
		{
		}
		public static readonly RankflowLayoutPolicy2 _defaultLayoutPolicy = new RankflowLayoutPolicy2();
	}
	/// <summary>
	/// Supplies the list of rankflow labels for the base collector; the labels come from the
	/// owner's views rather than being created here.
	/// </summary>
	internal class RankflowViewCollector<T0, T1, T2> : LabelCollectorBase<T0, T1, T2, IMeasurable2> where T0 : IRankflowLabelSource where T1 : ILabelTemplate where T2 : IDataLabelDefinition, IDataSource<T1>
	{
		public RankflowViewCollector(T0 owner, T2 definition) : base(owner, definition)
		{
		}
		public override GrapeCity.DataVisualization.Options.OverlayDisplay _getOverlayDisplay()
		{
			// The overlay display mode is fixed by a stored constant and does not depend on the
			// option.
			return (GrapeCity.DataVisualization.Options.OverlayDisplay)EmbeddedArrays.GetInt(2);
		}
		protected override System.Collections.Generic.List<IMeasurable2> BuildLabels()
		{
			// The list lives on a state object so that the instance-method handlers passed to the
			// owner's traversals can append to it.
			var state = new RankflowViewCollector<T0, T1, T2>.ViewCollectorState();
			state.views = new System.Collections.Generic.List<IMeasurable2>();
			var option = _getOption();
			var scope = option.scope;
			// Scope is compared against stored strings in turn; a scope matching none of them
			// returns an empty list.
			if (scope == ResourceStrings.LookupString("\x02b51328d41e7d4e6\x000453b7c3ee47e97f1\x006c1d90222c826c53a61cce0\x008d824d2ffde9562", 62713))
			{
				var titleViews = new IMeasurable2[EmbeddedArrays.GetInt(1)];
				// This scope yields exactly one label, the owner's rankflow title view.
				titleViews[EmbeddedArrays.GetInt(0)] = _owner._getRankflowTitleView();
				ArrayExtensions.Append<IMeasurable2>(state.views, titleViews);
			}
			else if (scope == ResourceStrings.LookupString("\x0255e528a76b54fdf\x0016e098ba344f7b65\x006a56890d261b167fc\x005c39f5ee74bae22af", 61258))
			{
				// Each category title view is added as the owner visits it; the traversal context
				// is null and the handlers ignore it.
				_owner._traverseRankflowCategoryTitleView<IHitItem>(new Handler2<IMeasurable2, IHitItem>(state.AddCategoryTitleView), null);
			}
			else if (scope == ResourceStrings.LookupString("\x02b6fb96223f148a980\x00076a64657e201afe0\x006e7a9c9da0a23a059\x005ae744d2ee5c17e01", 60166))
			{
				// The four flow scopes each add one view per flow, in traversal order: the title,
				// the head rank, the left rank or the right rank view.
				_owner._traverseRankflowFlowView<IHitItem>(new Handler2<RankflowFlowView, IHitItem>(state.AddFlowTitleView), null);
			}
			else if (scope == ResourceStrings.LookupString("\x0215e42492ee7351c\x006f519af246cc679bb\x006b40b71cd41b66f15\x005ca07ce25ff2b58a4", 61027))
			{
				_owner._traverseRankflowFlowView<IHitItem>(new Handler2<RankflowFlowView, IHitItem>(state.AddFlowHeadRankView), null);
			}
			else if (scope == ResourceStrings.LookupString("\x02c482675630a4edf\x0004df55a7ce9fe3ae0\x006fda3201536a16b9f\x005dbe73741dc65f507", 59492))
			{
				_owner._traverseRankflowFlowView<IHitItem>(new Handler2<RankflowFlowView, IHitItem>(state.AddFlowLeftRankView), null);
			}
			else if (scope == ResourceStrings.LookupString("\x02c534d7320ad9eb3\x001660f9b134cb481f5\x006ed2a128fa14c90a2\x005bbdf3a75d8b50602", 59021))
			{
				_owner._traverseRankflowFlowView<IHitItem>(new Handler2<RankflowFlowView, IHitItem>(state.AddFlowRightRankView), null);
			}
			return state.views;
		}
		/// <summary>
		/// Layout and rendering are no-ops in this collector, which only supplies the list built by
		/// BuildLabels.
		/// </summary>
		public override void _layout(IChartRenderer renderer, IRenderContext context)
		{
		}
		protected override void LayoutLabels(IChartRenderer renderer, IRenderContext context)
		{
		}
		protected override void RenderCore(IChartRenderer renderer, IRenderContext context)
		{
		}
		/// <summary>
		/// Holds the list being built, and each handler appends exactly one view per call, with no
		/// check for duplicates.
		/// </summary>
		private sealed class ViewCollectorState
		{
			public System.Collections.Generic.List<IMeasurable2> views;
			public ViewCollectorState()
			{
			}
			internal void AddCategoryTitleView(IMeasurable2 view, IHitItem item)
			{
				var list = views;
				var added = new IMeasurable2[EmbeddedArrays.GetInt(1)];
				added[EmbeddedArrays.GetInt(0)] = view;
				ArrayExtensions.Append<IMeasurable2>(list, added);
			}
			internal void AddFlowTitleView(RankflowFlowView flow, IHitItem item)
			{
				var list = views;
				var added = new IMeasurable2[EmbeddedArrays.GetInt(1)];
				added[EmbeddedArrays.GetInt(0)] = flow._getFlowTitleView();
				ArrayExtensions.Append<IMeasurable2>(list, added);
			}
			internal void AddFlowHeadRankView(RankflowFlowView flow, IHitItem item)
			{
				var list = views;
				var added = new IMeasurable2[EmbeddedArrays.GetInt(1)];
				added[EmbeddedArrays.GetInt(0)] = flow._getFlowHeadRankView();
				ArrayExtensions.Append<IMeasurable2>(list, added);
			}
			internal void AddFlowLeftRankView(RankflowFlowView flow, IHitItem item)
			{
				var list = views;
				var added = new IMeasurable2[EmbeddedArrays.GetInt(1)];
				added[EmbeddedArrays.GetInt(0)] = flow._getFlowLeftRankView();
				ArrayExtensions.Append<IMeasurable2>(list, added);
			}
			internal void AddFlowRightRankView(RankflowFlowView flow, IHitItem item)
			{
				var list = views;
				var added = new IMeasurable2[EmbeddedArrays.GetInt(1)];
				added[EmbeddedArrays.GetInt(0)] = flow._getFlowRightRankView();
				ArrayExtensions.Append<IMeasurable2>(list, added);
			}
		}
	}
}
