/*
 * Visual node for a string at a fixed position, with text styling that can be set after creation.
 * Every style field is nullable, so opacity, fill, font family, size, weight and style, overline,
 * line-through, underline and writing mode may each stay unset.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ITextNode : IVisualNode
    {
        string Text { get; }
        double PositionX { get; }
        double PositionY { get; }

        //ui data
        double? textOpacity { get; set; }
        string textFill { get; set; }
        string fontFamily { get; set; }
        string fontSize { get; set; }
        string fontWeight { get; set; }
        FontStyle? fontStyle { get; set; }
        bool? textOverline { get; set; }
        bool? textLineThrough { get; set; }
        bool? textUnderline { get; set; }
        TextWritingMode? textWritingMode { get; set; }
    }
}
