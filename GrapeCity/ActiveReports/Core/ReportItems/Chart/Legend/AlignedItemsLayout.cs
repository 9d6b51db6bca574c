/*
 * Lays out legend items in one horizontal band. Push files each item under left, center or right
 * by its option's hAlign, and layout then sets each item's left edge: left items are packed from
 * the rectangle's left edge, right items from its right edge, and center items are centered in the
 * gap between them. Spacing comes from a LegendCursor built over the items' margins, and vertical
 * placement is passed to LegendLayouter. Every item must be pushed before layout runs.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Class AlignedItemsLayout arranges legend items in a row by their horizontal alignment.
    /// </summary>
    internal class AlignedItemsLayout : ILegendLayout
    {
        /// <summary>
        /// Groups indexed by GetAlignmentFactor: 0 left, 1 center, 2 right. layout reverses the
        /// right group in place.
        /// </summary>
        private readonly List<List<LayoutItem>> rows;
        private readonly IRectangle rect;

        /// <summary>
        /// Initializes a new instance of the <see cref="AlignedItemsLayout"/> class.
        /// </summary>
        /// <param name="rect">Area of drawing.</param>
        public AlignedItemsLayout(IRectangle rect)
        {
            this.rect = rect;
            this.rows = new List<List<LayoutItem>>
            {
                new List<LayoutItem>(),
                new List<LayoutItem>(),
                new List<LayoutItem>()
            };
        }

        /// <summary>
        /// Calculates horizontal alignment.
        /// </summary>
        /// <param name="halign">Horizontal alignment.</param>
        /// <returns>Index of the group of items with this alignment.</returns>
        public static double GetAlignmentFactor(HAlign? halign)
        {
            // A missing alignment goes to the center group, as does any value other than Left and
            // Right.
            if (!halign.HasValue)
            {
                return 1;
            }

            var align = halign.GetValueOrDefault();
            if (align == HAlign.Left)
            {
                return 0;
            }

            if (align == HAlign.Right)
            {
                return 2;
            }

            return 1;
        }

        /// <summary>
        /// Method <b>Push</b> adds a new element to list of views and put it into appropriate rows.
        /// </summary>
        /// <param name="view">View of legend item.</param>
        /// <param name="rect">Position of legend item.</param>
        public void Push(ILegendView view, IRectangle rect)
        {
            var legend = view._option;

            var viewData = new LayoutItem();
            {
                viewData.Bounds = rect;
                viewData.margin = view._margin();
                viewData.View = view;
            };

            // Items with the same alignment keep their push order within their group.
            ArrayExtensions.Append(ArrayExtensions.Get(rows, GetAlignmentFactor(legend.hAlign)), new[] { viewData });
        }

        private double _pushRectsInHColumns(List<LayoutItem> views, LegendCursor bbox)
        {
            // Each item adds one cursor step, so measuring also moves the shared cursor forward,
            // which the later Previous and RestoreCursor calls depend on.
            var length = ArrayExtensions.reduce<double, LayoutItem>(views, (width, view) => width + view.Bounds.width + bbox.Next().Value, 0);

            return length;
        }

        /// <summary>
        /// Method layout done all legend's calculations and sets positions of items.
        /// </summary>
        public void layout()
        {
            var rect = this.rect;

            var rows0 = ArrayExtensions.Get(rows, GetAlignmentFactor(HAlign.Left));
            var rows1 = ArrayExtensions.Get(rows, GetAlignmentFactor(HAlign.Right));
            var rows2 = ArrayExtensions.Get(rows, GetAlignmentFactor(HAlign.Center));
            // After reversing, the combined sequence ends with the first-pushed right item, so
            // stepping the cursor back with Previous matches the right-to-left placement below.
            ArrayExtensions.reverse(rows1);
            var rows012 = ArrayExtensions.concat(rows0, new[] { rows2, rows1 });

            var rectLegend = new LegendCursor(ArrayExtensions.Map<MarginOption, LayoutItem>(rows012, it => it.margin), false);

            var currX = rectLegend.Next().Value;
            foreach (var row in rows0)
            {
                row.Bounds.left = rect.left + currX;
                currX += row.Bounds.width + rectLegend.Next().Value;
            }

            // Marks the cursor after the left group so the center items reuse these spacings once
            // measuring has moved the cursor on.
            rectLegend.SaveCursor();

            var centerWidth = _pushRectsInHColumns(rows2, rectLegend);
            var rightWidth = _pushRectsInHColumns(rows1, rectLegend);
            var totalWidth = rect.width;
            // If the groups do not fit, the band is widened to their total so the right group does
            // not overlap the others.
            if (currX + centerWidth + rightWidth > totalWidth)
            {
                totalWidth = currX + centerWidth + rightWidth;
            }

            var right = rect.left + totalWidth;
            var spacing = rectLegend.Previous().Value;
            var maxLeft = spacing;
            // Walking the reversed list from its end puts the first-pushed right item nearest the
            // right edge; maxLeft ends as the right group's full extent.
            for (var i = rows1.Count - 1; i >= 0; i -= 1)
            {
                var row = ArrayExtensions.Get(rows1, i);
                row.Bounds.left = right - row.Bounds.width - maxLeft;
                spacing = rectLegend.Previous().Value;
                maxLeft += row.Bounds.width + spacing;
            }

            var freeWidth = totalWidth - currX - maxLeft;
            // Example with rect.left 0, width 100, widths 20 (left), 10 (center), 15 (right) and
            // every cursor step 2: currX 24, centerWidth 12, maxLeft 19, freeWidth 57, so the
            // center item starts at 47.5, midway between 22 and 83.
            currX += (freeWidth - centerWidth + spacing) / 2;

            rectLegend.RestoreCursor();

            foreach (var row in rows2)
            {
                row.Bounds.left = rect.left + currX;
                currX += row.Bounds.width + rectLegend.Next().Value;
            }

            var x = new LegendLayouter(rect);
            x.layoutVertical(ArrayExtensions.concat(rows0, new[] { rows2, rows1 }));
        }
    }
}
