/*
 * An unlinked path annotation whose id hashes the owner's id together with the owner's current
 * item-view count.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PathAnnotation2<T, OwnerT, LayoutStrategyT> : PathAnnotationBase<T, OwnerT, LayoutStrategyT>
            where T : CartesianPlotDefinition
            where OwnerT : IOverlayDefinition
            where LayoutStrategyT : AnnotationOverlayHost, IDefinitionProvider<OwnerT>, IDataSource<T>
    {
        public PathAnnotation2(LayoutStrategyT layoutStrategy, GroupView parent) : base(layoutStrategy, parent)
        {
        }

        protected override string ComputeId()
        {
            // The same owner with the same count gives the same input, so the count is what
            // separates the ids.
            return HashHelper._hashCode("PathsOverlayView#" + this._owner._id() + this._owner._getAnnotationOverlayItemViews().Count.ToString());
        }
    }
}
