/*
 * Visual node for an image placed in a fixed rectangle, with an opacity that can be set or left
 * null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IImageNode : IVisualNode
    {
        //property
        IImageInfo image { get; }
        double left { get; }
        double top { get; }
        double width { get; }
        double height { get; }

        double? opacity { get; set; }
    }
}
