/*
 * Visual node for a straight line between two fixed points, with stroke styling that can be set
 * after creation; each style field is nullable, so any may stay unset.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILineNode : IVisualNode
    {
        double X1 { get; }
        double Y1 { get; }
        double X2 { get; }
        double Y2 { get; }

        //ui data
        double? strokeOpacity { get; set; }
        IColor stroke { get; set; }
        double? strokeWidth { get; set; }
        string strokeDasharray { get; set; }
        bool? scalingStroke { get; set; }

    }
}
