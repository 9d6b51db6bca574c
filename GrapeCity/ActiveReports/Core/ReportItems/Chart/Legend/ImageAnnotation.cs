/*
 * An image annotation not tied to one point, whose id hashes the owner's id together with how many
 * item views the owner holds when the id is computed.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ImageAnnotation<T, OwnerT, LayoutStrategyT> : ImageAnnotationBase<T, OwnerT, LayoutStrategyT>
            where T : IImageSource
            where OwnerT : IOverlayDefinition
            where LayoutStrategyT : AnnotationOverlayHost, IDefinitionProvider<OwnerT>, IDataSource<T>
    {
        public ImageAnnotation(LayoutStrategyT layoutStrategy, GroupView parent) : base(layoutStrategy, parent)
        {
        }

        protected override string ComputeId()
        {
            // For the same owner, that count is the only input that separates the ids of two such
            // annotations.
            return HashHelper._hashCode("ImageOverlayView#" + this._owner._id() + this._owner._getAnnotationOverlayItemViews().Count.ToString());
        }
    }
}
