/*
 * Measures and lays out one rankflow text label, applying the label's text option before and after
 * measuring. `_measure` fits the text to the option's fixed height and maximum width.
 * `LayoutLabel` builds a strip as wide as the bounds and as tall as the measured text, then hands
 * it to the default `RankflowLayoutPolicy2`.
 */
using System;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RankflowLabelView : RankflowLabelBase<IRankflowLabelSource>
    {
        public RankflowLabelView(IRankflowLabelSource source, string text, TextOption option) : base(source, text, option) { }
        /// <summary>
        /// The option's height replaces the available height both before and after the base
        /// measure, so the reported height is always the fixed one. The option's maxWidth only
        /// narrows the available width. Example: with 200x50 available, maxWidth 120 and height 30,
        /// the base measures in 120x30 and the result height is forced to 30.
        /// </summary>
        public override IMeasureResult _measure(IChartRenderer renderer, ISize available) { System.Nullable<double> height; System.Nullable<double> maxWidth; IMeasureResult result; { ISize size = available.clone(); height = textOption == null ? (double?)null : textOption.height; maxWidth = textOption == null ? (double?)null : textOption.maxWidth; if (height.HasValue) { size.height = height.Value; }; if (maxWidth.HasValue) { size.width = Math.Min(size.width, maxWidth.Value); }; result = base._measure(renderer, size); if (height.HasValue) { result.Size.height = height.Value; }; return result; } }
        /// <summary>
        /// The width is capped by the bounds and by maxWidth, or by the `EmbeddedArrays` constant
        /// when there is no maxWidth. A narrower measured width is widened back to that cap. The
        /// rectangle keeps the full bounds width but takes only the measured height.
        /// </summary>
        protected override void LayoutLabel(IChartRenderer renderer, IRectangle bounds, IRenderContext context) { ISize size = default;
                    System.Nullable<double> maxWidth;
                    double width;
                    IRectangle rectangle;
        { maxWidth = textOption == null ? (double?)null : textOption.maxWidth; width = Math.Min(bounds.width, maxWidth.HasValue ? maxWidth.Value : EmbeddedArrays.GetDouble(31)); size = _measure(renderer, GeometryFactory.buildSize(width, EmbeddedArrays.GetDouble(31))).Size; if (size.width < width) { size.width = width; }; rectangle = GeometryFactory.buildRectangle(bounds.left, bounds.top, bounds.width, size.height); RankflowLayoutPolicy2._defaultLayoutPolicy._layoutRankflowLableView(renderer, rectangle, context, this, size); } }
    }
}
