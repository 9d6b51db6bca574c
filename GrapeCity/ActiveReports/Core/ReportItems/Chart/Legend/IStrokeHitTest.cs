/*
 * Hit test that checks a point against a stroke and checks whether another shape intersects it.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IStrokeHitTest : IInterfaceQueryable, IHitTestable3
    {
        // method
        bool _containsInStroke(IPoint2 point);
        bool _intersectsWith(IShape shape);
    }
}
