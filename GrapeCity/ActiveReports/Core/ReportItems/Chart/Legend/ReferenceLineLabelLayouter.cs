/*
 * Positions the text label of a reference line overlay. The constructor takes the label option
 * from the overlay's reference line option. layout first runs PointReferenceLineLabelLayout. For
 * Inside and Outside positions only, it then shifts the label view's text location and rectangle
 * by half the label width plus an "x|y" offset.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ReferenceLineLabelLayouter : LabelLayoutBase2
    {
        private readonly ILabelItem _option;
        private readonly CartesianReferenceLineOverlayView _overlay;
        public ReferenceLineLabelLayouter(CartesianReferenceLineOverlayView overlay)
        {
            _option = overlay._cartesianReferenceLineOverlayView()._getReferenceLineOverlayOption().label;
            _overlay = overlay;
        }

        public void layout(IChartRenderer renderEngine, IRenderContext context)
        {
            IOffset option = null;
            // A label option that does not carry an offset itself is wrapped in a ColorStop, built
            // from its option values and strict mode flag, which then serves as the IOffset
            // source.
            if (_option is IOffset)
                option = _option as IOffset;
            else option = new ColorStop(_option.option(), (_option as IStrictModeOption)?._strictMode);
            PointReferenceLineLabelLayout label = new PointReferenceLineLabelLayout(_overlay);
            label.layout(renderEngine, context);
            // Any other position keeps the placement from the default layout above.
            switch (_option.position)
            {
                case OverlayLabelPosition.Inside:
                case OverlayLabelPosition.Outside:

                    var labelView = _overlay._labelView();
                    var r = labelView._getRectangle();        /// rectangle with label layouted text size returned by label stub view at Inside position
                    var location = labelView._getTextLocation();  /// text location of label stub view
                    // calculate location and transform
                    var offset = _parseOffset(option.offset);
                    var ox = 0.0;   /// offset x (pixel)
                    var oy = 0.0;   /// offset y (pixel)
                    if (offset != null)
                    {
                        ox = offset[0];
                        oy = offset[1];
                    }

                    var size = r.size;
                    // Example: offset "4|10" with width 40 gives x = 4 + 20 = 24 and y = -10. The
                    // label moves 24 px right and 10 px up, because the y offset is negated.
                    var x = ox + 0.5 * size.width;
                    var y = -oy;

                    location.x = location.x + x;
                    location.y = location.y + y;
                    labelView._setTextLocation(location);
                    // The text location and the rectangle get the same shift, so the text and its
                    // box move together.
                    labelView._layout(renderEngine, GeometryFactory.buildRectangle(r.left + x, r.top + y, size.width, size.height), context);
                    break;
            }
        }



        /// <summary>
        /// Returns null, meaning no offset, when the string is null, does not split into exactly
        /// two parts, or either part parses to NaN. An exception thrown while parsing becomes a
        /// ChartBaseException.
        /// </summary>
        private List<double> _parseOffset(string offset)
        {
            try
            {
                if (offset != null)
                {
                    var values = StringUtil.split(offset, "|");
                    if (values.Count == 2)
                    {
                        var offset1 = NumberUtil.parseFloat(values[0]);
                        if (!NumberUtil.isNaN(offset1))
                        {
                            var offset2 = NumberUtil.parseFloat(values[1]);
                            if (!NumberUtil.isNaN(offset2))
                            {
                                return new List<double>() { offset1, offset2 };
                            }
                        }
                    }
                }

            }
            catch
            {
                throw new ChartBaseException("Error parsing the offset that is expected to be in a form: float|float.");
            }
            return null;
        }
    }
}
