/*
 * Render context that can also create group nodes and open and close reference groups. Its
 * createGroup takes no width, height or callback, unlike IChartRenderer.createGroup, and returns
 * the IGroupNode type that startReferenceGroup accepts.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IGroupRenderer : IRenderContext2, IStyle2, IDisposableResource
    {
        IGroupNode createGroup(string name, IRegion clipping, ITransformMatrix transform, IRectangle viewport, double offsetX, double offsetY);
        void startReferenceGroup(IGroupNode group);
        void endReferenceGroup();

    }
}
