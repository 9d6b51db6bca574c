/*
 * Visual node for an ellipse with a fixed center and radii, plus fill and stroke styling that can
 * be set after creation. Each style field is nullable, so a node may leave any of them unset.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IEllipseNode : IVisualNode
    {
        // property
        double CenterX { get; }
        double CenterY { get; }
        double RadiusX { get; }
        double RadiusY { get; }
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
