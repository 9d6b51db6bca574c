/*
 * Decides whether an annotation overlay should take its color from the chart palette. The answer
 * is yes when the overlay's option sets no explicit color for its kind of shape; a missing view or
 * an unsupported type gives false.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AnnotationPaletteChecker
    {
        private readonly IAnnotationOverlayView annotationOverlayView;

        public AnnotationPaletteChecker(IAnnotationOverlayView annotationOverlayView)
        {
            this.annotationOverlayView = annotationOverlayView;
        }

        /// <summary>
        /// Lines only carry a stroke, so they use the palette when there is no style or the stroke
        /// is null. For rect, circle, rangeX and rangeY, false comes only from a style that has no
        /// fill but does have a stroke. Any other type returns false.
        /// </summary>
        public bool _shouldApplyColorFromPalette()
        {
            if (annotationOverlayView == null)
            {
                return false;
            }

            var annotationOverlayOption = annotationOverlayView._getAnnotationOverlayOption();
            if (annotationOverlayOption.type == "line")
            {
                if (annotationOverlayOption.style != null)
                {
                    return annotationOverlayOption.style.stroke == null;
                }

                return true;
            }

            if (annotationOverlayOption.type != "rect" &&
                (annotationOverlayOption.type != "circle" && annotationOverlayOption.type != "rangeX" &&
                 annotationOverlayOption.type != "rangeY"))
            {
                return false;
            }

            if (annotationOverlayOption.style != null && annotationOverlayOption.style.fill == null)
            {
                return annotationOverlayOption.style.stroke == null;
            }

            return true;
        }
    }
}
