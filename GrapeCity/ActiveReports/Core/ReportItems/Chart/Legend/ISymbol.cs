/*
 * Drawable symbol with a style and a settable transform matrix that renders through a chart
 * renderer and tests whether it contains a point.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISymbol
    {
        IStyle2 style { get; }
        ITransformMatrix matrix { get; set; }

        void render(IChartRenderer render, IRenderContext state);
        bool contains(IPoint2 point);
    }
}
