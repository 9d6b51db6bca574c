/*
 * An unlinked shape annotation whose id hashes the owner's id together with the owner's current
 * item-view count.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ShapeAnnotation<T, OwnerT, LayoutStrategyT> : ShapeAnnotationBase<T, OwnerT, LayoutStrategyT>
        where T : ISizedItem
        where OwnerT : IOverlayDefinition
        where LayoutStrategyT : AnnotationOverlayHost, IDefinitionProvider<OwnerT>, IDataSource<T>
    {
        public ShapeAnnotation(LayoutStrategyT layoutStrategy, GroupView parent) : base(layoutStrategy, parent)
        {
        }

        protected override string ComputeId()
        {
            // For the same owner, only that count tells two such annotations' ids apart.
            return HashHelper._hashCode("ShapeOverlayView#" + this._owner._id() + this._owner._getAnnotationOverlayItemViews().Count.ToString());
        }
    }
}
