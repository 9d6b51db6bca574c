/*
 * Group overlay that creates a ShapeAnnotation, hosted by this overlay, for each coordinate handed
 * to CreateOverlayItem.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CoordinateAnnotationOverlayView<T0, T1, T2> : GroupOverlayBase<T0, T1, T2> where T0 : CartesianPlotView3 where T1 : ISizedItem where T2 : IOverlayDefinition, IDataSource<T1>
    {
        public CoordinateAnnotationOverlayView(T0 plotView, T2 definition, IExpression expression) : base(plotView, definition, expression) {}

        protected override IPointContainerView CreateOverlayItem(IPoint point, GroupView group)
        {
            // Binding the coordinate right after construction stores it and registers the shape's
            // attachment registry; a null point leaves the shape unbound.
            ShapeAnnotation<T1, T2, CoordinateAnnotationOverlayView<T0, T1, T2>> shape = new ShapeAnnotation<T1, T2, CoordinateAnnotationOverlayView<T0, T1, T2>>(this, group);
            shape._bindCoordinateValue(point);
            return shape;
        }
    }
}
