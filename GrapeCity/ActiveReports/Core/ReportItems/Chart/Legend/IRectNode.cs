/*
 * Visual node for a rectangle at a fixed left, top, width and height, with fill and stroke styling
 * that can be set after creation. Each style field is nullable, so a node may leave fill,
 * fillOpacity, stroke, strokeOpacity, strokeWidth, strokeDasharray or scalingStroke unset.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IRectNode : IVisualNode
    {
        double left { get; }
        double top { get; }
        double width { get; }
        double height { get; }

        //ui data
        double? fillOpacity { get; set; }
        IColor fill { get; set; }
        double? strokeOpacity { get; set; }
        IColor stroke { get; set; }
        double? strokeWidth { get; set; }
        string strokeDasharray { get; set; }
        bool? scalingStroke { get; set; }
    }
}
