/*
 * Classed container node with a style context, a viewport, a fixed width and height and settable x
 * and y offsets, plus flush and dirty methods.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IGroupNode : IClassedNode, IContainerNode, IVisualNode
    {

        // property
        IStyle2 styleContext { get; }
        IRectangle viewport { get; }
        double width { get; }
        double height { get; }
        double offsetX { get; set; }
        double offsetY { get; set; }

        // method
        void flush();
        void dirty();
    }
}
