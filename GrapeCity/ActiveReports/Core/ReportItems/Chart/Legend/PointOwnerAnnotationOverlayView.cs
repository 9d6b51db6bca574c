/*
 * Ellipse annotation view tied to one data point view, whose id is a hash of a looked-up prefix,
 * that point view's id and the owner's id.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointOwnerAnnotationOverlayView<T0, T1, T2> : AnnotationShapeView<T0, T1, T2> where T0 : IRotatedLabel where T1 : IOverlayDefinition where T2 : AnnotationOverlayHost, IDefinitionProvider<T1>, IDataSource<T0>
    {
        /// <summary>
        /// Assigned after the base constructor has run, so it is still null while CreateAnnotation
        /// executes.
        /// </summary>
        protected readonly IPointView pointView;

        public PointOwnerAnnotationOverlayView(T2 host, GroupView group, IPointView point) : base(host, group) { pointView = point; }

        protected override string ComputeId()
        {
            return HashHelper._hashCode(ResourceStrings.LookupString("", 60159) + pointView.Id() + _owner.Id());
        }
    }
}
