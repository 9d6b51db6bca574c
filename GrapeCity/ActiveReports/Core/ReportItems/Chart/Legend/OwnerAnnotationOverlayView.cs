/*
 * Ellipse annotation view whose id is a hash of a looked-up prefix, the owner's id and the owner's
 * count of annotation overlay item views.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OwnerAnnotationOverlayView<T0, T1, T2> : AnnotationShapeView<T0, T1, T2> where T0 : IRotatedLabel where T1 : IOverlayDefinition where T2 : AnnotationOverlayHost, IDefinitionProvider<T1>, IDataSource<T0>
    {
        public OwnerAnnotationOverlayView(T2 host, GroupView group) : base(host, group) {}

        /// <summary>
        /// The count is read when the id is computed, so the id depends on how many item views the
        /// owner holds at that moment.
        /// </summary>
        protected override string ComputeId()
        {
            return HashHelper._hashCode(ResourceStrings.LookupString("", 60486) + _owner.Id() + _owner._getAnnotationOverlayItemViews().Count.ToString());
        }
    }
}
