/*
 * Visual node for a polygon given as separate x and y lists, with fill and stroke styling that can
 * be set after creation. Each style field is nullable, so any may stay unset.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPolygonNode : IVisualNode
    {
        List<double> xs { get; }
        List<double> ys { get; }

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
