/*
 * Series overlay that gives each data point view its own LinkedShapeAnnotation and attaches the
 * annotation to that point.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointAnnotationOverlayView<T0, T1, T2> : SeriesOverlayBase<T0, T1, T2> where T0 : CartesianPlotView3 where T1 : ISizedItem where T2 : IOverlayDefinition, IDataSource<T1>
    {
        public PointAnnotationOverlayView(T0 plotView, T2 definition, System.Collections.Generic.List<IChartItem3> items) : base(plotView, definition, items) {}

        protected override IPointContainerView CreateSeriesOverlayItem(IPointView pointView, GroupView group)
        {
            // The point view is passed to the constructor and then bound with _bindPointView,
            // which makes it the parent view only if the attachment bind succeeds.
            LinkedShapeAnnotation<T1, T2, PointAnnotationOverlayView<T0, T1, T2>> shape = new LinkedShapeAnnotation<T1, T2, PointAnnotationOverlayView<T0, T1, T2>>(this, group, pointView);
            shape._bindPointView(pointView);
            return shape;
        }
    }
}
