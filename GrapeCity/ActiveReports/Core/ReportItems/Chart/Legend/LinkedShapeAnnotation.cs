/*
 * A shape annotation bound to one point view, whose id is derived from that point's id and the
 * owner's id.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LinkedShapeAnnotation<T, OwnerT, LayoutStrategyT> : ShapeAnnotationBase<T, OwnerT, LayoutStrategyT>
        where T : ISizedItem
        where OwnerT : IOverlayDefinition
        where LayoutStrategyT : AnnotationOverlayHost, IDefinitionProvider<OwnerT>, IDataSource<T>
    {
        protected readonly IPointView identityItem;

        public LinkedShapeAnnotation(LayoutStrategyT layoutStrategy, GroupView parent, IPointView identityItem)
            : base(layoutStrategy, parent)
        {
            this.identityItem = identityItem;
        }

        protected override string ComputeId()
        {
            // The owner's item-view count is left out, so the id depends only on the point and
            // owner ids.
            return HashHelper._hashCode("ShapeOverlayViewWrap#" +
                this.identityItem._id() + this._owner._id());
        }
    }
}
