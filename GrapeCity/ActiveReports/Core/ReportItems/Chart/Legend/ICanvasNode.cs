/*
 * Container visual node whose width and height can both be read and set.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ICanvasNode : IContainerNode, IVisualNode
    {
        //property
        double width { get; set; }
        double height { get; set; }
    }
}
