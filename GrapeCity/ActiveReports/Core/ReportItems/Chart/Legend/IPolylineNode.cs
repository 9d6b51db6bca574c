/*
 * Visual node for a polyline given as separate x and y lists, with stroke styling that can be set
 * after creation; each style field is nullable, so any may stay unset.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPolylineNode : IVisualNode
    {
        List<double> XCoordinates { get; }
        List<double> YCoordinates { get; }

        //ui data
        double? strokeOpacity { get; set; }
        IColor stroke { get; set; }
        double? strokeWidth { get; set; }
        string strokeDasharray { get; set; }
        bool? scalingStroke { get; set; }
    }
}
