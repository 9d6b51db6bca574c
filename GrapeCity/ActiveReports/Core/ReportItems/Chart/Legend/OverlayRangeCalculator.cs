/*
 * Computes the x/y bounding range of the points of the line annotations an overlay host holds.
 * Limits can be given to leave out points that fall outside them. Each kept point widens the range
 * on each axis separately, and NaN values leave that axis alone. If no point contributes, the
 * range is returned with its ends unset.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OverlayRangeCalculator : IRangeCalculator
    {
        /// <summary>
        /// Source of the annotation item views scanned on each call; it is set once by the
        /// constructor.
        /// </summary>
        private readonly AnnotationOverlayHost overlayHost;

        /// <summary>
        /// Each limit is inclusive, and an omitted limit does not filter. Example: xs [1,5,3], ys
        /// [2,NaN,8], maxX 4. Index 0 seeds x to 1..1 and y to 2..2. Index 1 is dropped because 5
        /// &gt; 4. Index 2 widens x to 1..3 and y to 2..8.
        /// </summary>
        public IRange2D getOverlayRange(double? minX = null, double? maxX = null, double? minY = null, double? maxY = null)
        {
            var range = new AxisBounds();
            using (var enumerator = overlayHost._getAnnotationOverlayItemViews().GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    var annotationOverlayItemView = enumerator.Current;
                    // Views that are not ItemView are skipped. The rest are read as line
                    // annotations for their xs and ys lists.
                    if (!(annotationOverlayItemView is ItemView))
                    {
                        continue;
                    }

                    var item = annotationOverlayItemView as LineAnnotationView;
                    var xs = item._xs();
                    var ys = item._ys();
                    // An item without both coordinate lists adds nothing to the range.
                    if (xs == null || ys == null)
                    {
                        continue;
                    }

                    // Coordinates are paired by index, so lists of different lengths raise a chart
                    // error that carries both counts.
                    if (xs.Count != ys.Count)
                    {
                        throw new ChartException2(ErrorCode.Common_Invalid_XAndYCountForAxisAnnotation,
                            new object[] { xs.Count, ys.Count });
                    }

                    for (var index = 0; index < xs.Count; ++index)
                    {
                        var num1 = xs[index];
                        var num2 = ys[index];
                        // A NaN coordinate fails every comparison, so it passes these filters and
                        // is only excluded by the NaN checks below.
                        if (minX.HasValue && num1 < minX.GetValueOrDefault())
                        {
                            continue;
                        }

                        if (maxX.HasValue && num1 > maxX.GetValueOrDefault())
                        {
                            continue;
                        }

                        if (minY.HasValue && num2 < minY.GetValueOrDefault())
                        {
                            continue;
                        }

                        if (maxY.HasValue && num2 > maxY.GetValueOrDefault())
                        {
                            continue;
                        }

                        // The first non-NaN value seeds both ends of that axis. Later values move
                        // whichever end they exceed.
                        if (!double.IsNaN(num1))
                        {
                            if (range.minX == null)
                            {
                                range.minX = num1;
                                range.maxX = num1;
                            }
                            else
                            {
                                var num3 = range.maxX ?? 0;
                                var num4 = range.minX ?? 0;
                                if (num1 > num3)
                                {
                                    range.maxX = num1;
                                }
                                else if (num1 < num4)
                                {
                                    range.minX = num1;
                                }
                            }
                        }

                        if (!double.IsNaN(num2))
                        {
                            if (range.minY == null)
                            {
                                range.minY = num2;
                                range.maxY = num2;
                            }
                            else
                            {
                                var num3 = range.maxY ?? 0;
                                var num4 = range.minY ?? 0;
                                if (num2 > num3)
                                {
                                    range.maxY = num2;
                                }
                                else if (num2 < num4)
                                {
                                    range.minY = num2;
                                }
                            }
                        }
                    }
                }
            }

            // The range's ends stay null when every point was filtered out or was NaN.
            return range;
        }

        public OverlayRangeCalculator(AnnotationOverlayHost ovlGrpView)
        {
            overlayHost = ovlGrpView;
        }
    }
}
