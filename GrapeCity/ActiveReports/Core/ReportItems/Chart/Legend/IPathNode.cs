/*
 * Visual node that draws an IPath with a fixed fill type, line cap and line join, plus fill and
 * stroke styling that can be set after creation. Each style field is nullable, so a node may leave
 * any of them unset.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPathNode : IVisualNode
    {
        IPath path { get; }
        PathFillType fillType { get; }
        LineCap lineCap { get; }
        LineJoin lineJoin { get; }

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
