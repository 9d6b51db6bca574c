/*
 * Aligns legend views inside a rectangle along one axis. Each layout method first widens the
 * extent to the largest item size plus its margins. It then sets each item's left or top from its
 * alignment option, offset by the rectangle's origin. Only that one coordinate is written onto
 * each item's Bounds; sizes and the other axis are left as they are.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{

    internal class LegendLayouter : ILegendListLayout
    {
        /// <summary>
        /// Its left and top give the origin, and its width and height give the minimum extent.
        /// </summary>
        private readonly IRectangle _rect;

        public LegendLayouter(IRectangle rect)
        {
            _rect = rect;
        }

        public void layoutHorizontal(List<LayoutItem> plotLayouts)
        {
            var rect = _rect;
            var width = rect.width;
            // The extent never shrinks below the rectangle: a width of 100 and an item of 80 with
            // margins 10 and 20 give 110.
            foreach (var layout in plotLayouts)
            {
                width = Math.Max(layout.Bounds.width + layout.margin.Left + layout.margin.right, width);
            }
            foreach (var layout in plotLayouts)
            {
                var rc = layout.Bounds;
                var margin = layout.margin;

                double hOffset = 0.0;

                // A missing alignment, or any value other than Center or Right, places the item at
                // its left margin.
                switch (layout.View._option.hAlign)
                {
                    case null:
                        {
                            hOffset = margin.Left;
                            break;
                        }
                    case HAlign hAlign:
                        {
                            switch (hAlign)
                            {
                                case HAlign.Center:
                                    {
                                        // Centers the item between its margins: an extent of 200,
                                        // an item of 80 and margins 10 and 20 give (200 - 80 - 10
                                        // - 20) / 2 = 45.
                                        hOffset = (width - rc.width - margin.Left - margin.right) / 2.0;
                                        break;
                                    }
                                case HAlign.Right:
                                    // Keeps the right margin inside the extent: 200 - 80 - 20 =
                                    // 100.
                                    hOffset = width - rc.width - margin.right;
                                    break;
                                default:
                                    hOffset = margin.Left;
                                    break;
                            }
                            break;
                        }
                }

                // Offsets are computed relative to the rectangle, so its left edge is added last.
                rc.left = hOffset + rect.left;
            }
        }

        public void layoutVertical(List<LayoutItem> plotLayouts)
        {
            var rect = _rect;
            var height = rect.height;
            foreach (var layout in plotLayouts)
            {
                // Same rule for heights, using the top and bottom margins.
                height = Math.Max(layout.Bounds.height + layout.margin.Top + layout.margin.bottom, height);
            }
            foreach (var layout in plotLayouts)
            {
                var rc = layout.Bounds;
                var margin = layout.margin;

                double vOffset = 0.0;

                // A missing or unrecognized vertical alignment places the item at its top margin.
                switch (layout.View._option.vAlign)
                {
                    case null:
                        {
                            vOffset = margin.Top;
                            break;
                        }
                    case VAlign vAlign:
                        {
                            switch (vAlign)
                            {
                                case VAlign.Middle:
                                    {
                                        // A height of 50, an item of 20 and margins 5 and 5 give
                                        // (50 - 20 - 5 - 5) / 2 = 10.
                                        vOffset = (height - rc.height - margin.Top - margin.bottom) / 2.0;
                                        break;
                                    }
                                case VAlign.Bottom:
                                    vOffset = height - rc.height - margin.bottom;
                                    break;
                                default:
                                    vOffset = margin.Top;
                                    break;
                            }
                            break;
                        }
                }

                // Only the top changes; left and size keep their values.
                rc.top = vOffset + rect.top;
            }
        }
    }
}
