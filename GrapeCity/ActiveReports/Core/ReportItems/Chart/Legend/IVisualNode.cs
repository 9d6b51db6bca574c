/*
 * Node of the visual tree: it knows its container parent, carries a settable transform and
 * clipping region, and draws itself into an IRenderTarget.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IVisualNode
    {
        // property
        IContainerNode parent { get; }
        ITransformMatrix transform { get; set; }
        IRegion clipping { get; set; }

        // method
        void draw(IRenderTarget render);
    }
}
