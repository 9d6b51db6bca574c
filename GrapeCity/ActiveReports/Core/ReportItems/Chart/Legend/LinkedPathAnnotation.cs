/*
 * A path annotation bound to one point view, whose id is derived from that point's id and the
 * owner's id.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LinkedPathAnnotation<T, OwnerT, LayoutStrategyT> : PathAnnotationBase<T, OwnerT, LayoutStrategyT>
    where T : CartesianPlotDefinition
    where OwnerT : IOverlayDefinition
    where LayoutStrategyT : AnnotationOverlayHost, IDefinitionProvider<OwnerT>, IDataSource<T>
    {
        protected readonly IPointView identityItem;

        public LinkedPathAnnotation(LayoutStrategyT layoutStrategy, GroupView parent, IPointView identityItem)
            : base(layoutStrategy, parent)
        {
            this.identityItem = identityItem;
        }

        protected override string ComputeId()
        {
            // The id does not depend on how many item views the owner holds, only on the point and
            // owner ids.
            return HashHelper._hashCode("PathsOverlayViewWrap#" +
                this.identityItem._id() + this._owner._id());
        }
    }
}
