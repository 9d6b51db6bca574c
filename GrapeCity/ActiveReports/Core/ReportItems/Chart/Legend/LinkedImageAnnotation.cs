/*
 * An image annotation bound to one point view, whose id is derived from that point's id and the
 * owner's id.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LinkedImageAnnotation<T, OwnerT, LayoutStrategyT> : ImageAnnotationBase<T, OwnerT, LayoutStrategyT>
        where T : IImageSource where OwnerT : IOverlayDefinition where LayoutStrategyT : AnnotationOverlayHost, IDefinitionProvider<OwnerT>, IDataSource<T>
    {
        protected readonly IPointView identityItem;

        public LinkedImageAnnotation(LayoutStrategyT layoutStrategy, GroupView parent, IPointView identityItem)
            : base(layoutStrategy, parent)
        {
            this.identityItem = identityItem;
        }

        protected override string ComputeId()
        {
            // Unlike the unlinked image annotation, the owner's item-view count plays no part in
            // this id.
            return HashHelper._hashCode("ImageOverlayViewWrap#" +
                this.identityItem._id() + this._owner._id());
        }
    }
}
