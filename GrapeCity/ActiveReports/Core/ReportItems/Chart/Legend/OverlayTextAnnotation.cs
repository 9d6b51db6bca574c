/*
 * Text annotation placed on the overlay rather than on a data point; its id hashes a fixed prefix,
 * the owner's id and the owner's overlay item view count at the moment ComputeId runs.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class OverlayTextAnnotation<TOptions, TDefinition, THost> : TextAnnotationBase<TOptions, TDefinition, THost> where TOptions : IAnnotationOptions where TDefinition : IOverlayDefinition where THost : AnnotationOverlayHost, IDefinitionProvider<TDefinition>, IDataSource<TOptions>
	{
		public OverlayTextAnnotation(THost host, GroupView view, IAnnotationGroupView groupView) : base(host, view, groupView)
		{
		}

		protected override string ComputeId()
		{
			return HashHelper._hashCode(ResourceStrings.LookupString("", 59188) + _owner.Id() + _owner._getAnnotationOverlayItemViews().Count.ToString());
		}
	}
}
