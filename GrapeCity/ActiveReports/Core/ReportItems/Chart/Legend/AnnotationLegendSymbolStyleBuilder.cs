/*
 * Derives a legend symbol style from an annotation's style. It starts from a blank style, copies
 * stroke, fill and dash pattern when they are set, and always assigns a stroke width.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AnnotationLegendSymbolStyleBuilder : ILegendSymbolStyleBuilder
    {
        private readonly IStyle2 style;

        public AnnotationLegendSymbolStyleBuilder(IStyle2 annotationStyle)
        {
            style = annotationStyle;
        }

        public IStyle2 _buildLegendSymbolStyle(ILegendSymbolView symbolView, IRenderContext context, bool selected)
        {
            // All-null arguments give a base style whose properties stay unset unless they are
            // copied below; symbolView, context and selected are not used.
            IStyle2 result = StyleBuilder._buildStyle(default(System.Nullable<double>), null, default(System.Nullable<double>), null, default(System.Nullable<double>), null, default(System.Nullable<bool>));
            if (style.stroke != null)
            {
                result.stroke = style.stroke;
            }
            if (style.fill != null)
            {
                result.fill = style.fill;
            }
            if (style.strokeDasharray != null)
            {
                result.strokeDasharray = style.strokeDasharray;
            }
            // When the annotation has no stroke width, a fallback read from EmbeddedArrays is
            // used, so the result's stroke width is assigned on both paths.
            if (style.strokeWidth.HasValue)
            {
                result.strokeWidth = style.strokeWidth.Value;
            }
            else
            {
                result.strokeWidth = EmbeddedArrays.GetInt(1);
            }
            return result;
        }
    }
}
