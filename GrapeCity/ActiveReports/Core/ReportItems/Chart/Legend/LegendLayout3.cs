/*
 * Stacks legends down a rectangle in three groups chosen by each view's vAlign. One group runs
 * down from the top edge, one runs up from the bottom edge, and one is placed in the space between
 * them. Push files each view into a group, and layout sets each rectangle's top. It uses a
 * LegendCursor over all the margins so that neighbouring margins are combined, then passes every
 * item on for horizontal placement.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Legend top/bottom layout.
    /// </summary>
    internal class LegendLayout3 : ILegendLayout
    {
        private readonly IRectangle bounds;
        private readonly List<List<LayoutItem>> alignedItems;
        public LegendLayout3(IRectangle area)
        {
            bounds = area;
            alignedItems = new List<List<LayoutItem>>() { new List<LayoutItem>(), new List<LayoutItem>(), new List<LayoutItem>() };
        }
        /// <summary>
        /// The default value and the value cast from GetInt(2) each get their own index, while null
        /// and every other value share the fallback index.
        /// </summary>
        public static double ResolveAlignment(GrapeCity.DataVisualization.Options.VAlign? alignment) => alignment == null ? EmbeddedArrays.GetDouble(1) : (alignment == default(GrapeCity.DataVisualization.Options.VAlign)) ? EmbeddedArrays.GetDouble(0) : (alignment == (GrapeCity.DataVisualization.Options.VAlign)EmbeddedArrays.GetInt(2)) ? EmbeddedArrays.GetDouble(24) : EmbeddedArrays.GetDouble(1);
        public void Push(ILegendView view, IRectangle rect)
        {
            LayoutItem item = null;
            var options = view._option;
            // The rectangle stored here is the object whose top layout later changes.
            item = new LayoutItem { margin = view._margin(), View = view, Bounds = rect };
            ArrayExtensions.Append(ArrayExtensions.Get(alignedItems, ResolveAlignment(options.vAlign)), new LayoutItem[] { item });
        }
        private double SumHeights(List<LayoutItem> items, LegendCursor cursor) => ArrayExtensions.reduce(items, (total, item) => total + item.Bounds.height + (double)cursor.Next().Value, EmbeddedArrays.GetDouble(0));
        public void layout()
        {
            var area = bounds;
            var top = ArrayExtensions.Get(alignedItems, ResolveAlignment((GrapeCity.DataVisualization.Options.VAlign)EmbeddedArrays.GetInt(0)));
            var bottom = ArrayExtensions.Get(alignedItems, ResolveAlignment((GrapeCity.DataVisualization.Options.VAlign)EmbeddedArrays.GetInt(2)));
            var middle = ArrayExtensions.Get(alignedItems, ResolveAlignment((GrapeCity.DataVisualization.Options.VAlign)EmbeddedArrays.GetInt(1)));
            ArrayExtensions.reverse(bottom);
            var cursor = new LegendCursor(ArrayExtensions.Map(ArrayExtensions.concat(top, middle, bottom), entry => entry.margin), EmbeddedArrays.GetInt(1) != 0);
            var offset = cursor.Next().Value;
            foreach (var item in top)
            {
                item.Bounds.top = area.top + offset;
                offset += item.Bounds.height + (double)cursor.Next().Value;
            }
            // Marks the gap before the first middle item, so the middle group can be placed after
            // the bottom group.
            cursor.SaveCursor();
            double height;
            var middleHeight = SumHeights(middle, cursor);
            var bottomHeight = SumHeights(bottom, cursor);
            // If the groups need more than the area's height, the needed height is used, which
            // pushes the bottom group past the area.
            if ((offset + middleHeight + bottomHeight) > (height = area.height))
                height = offset + middleHeight + bottomHeight;
            var bottomEdge = area.top + height;
            var margin = cursor.Previous().Value;
            var bottomOffset = margin;
            for (var index = bottom.Count - EmbeddedArrays.GetInt(1); index >= EmbeddedArrays.GetInt(0); index -= EmbeddedArrays.GetInt(1))
            {
                var item = ArrayExtensions.Get(bottom, index);
                item.Bounds.top = bottomEdge - item.Bounds.height - bottomOffset;
                margin = (double)cursor.Previous().Value;
                bottomOffset += item.Bounds.height + margin;
            }
            var free = height - offset - bottomOffset;
            // The gap just above the bottom group is counted both in bottomOffset and in the total
            // above it, so adding margin back counts it only once.
            offset += (free - middleHeight + margin) / EmbeddedArrays.GetDouble(24);
            cursor.RestoreCursor();
            foreach (var item in middle)
            {
                item.Bounds.top = area.top + offset;
                offset += item.Bounds.height + (double)cursor.Next().Value;
            }
            // The groups are passed in the same order the cursor used.
            new LegendLayouter(area).layoutHorizontal(ArrayExtensions.concat(top, middle, bottom));
        }
    }
}
