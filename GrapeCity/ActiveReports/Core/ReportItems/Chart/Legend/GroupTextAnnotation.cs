/*
 * Group-level text annotation whose id hashes a fixed prefix, the owner's id and the owner's
 * current overlay item view count, so the id depends on how many views exist when ComputeId runs.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class GroupTextAnnotation<TOptions, TDefinition, THost> : GroupedTextAnnotationBase<TOptions, TDefinition, THost> where TOptions : IGroupAnnotationOptions where TDefinition : IOverlayDefinition where THost : AnnotationOverlayHost, IDefinitionProvider<TDefinition>, IDataSource<TOptions>
	{
		public GroupTextAnnotation(THost host, GroupView view, string groupName) : base(host, view, groupName)
		{
		}

		protected override string ComputeId()
		{
			return HashHelper._hashCode(ResourceStrings.LookupString("", 63356) + _owner.Id() + _owner._getAnnotationOverlayItemViews().Count.ToString());
		}
	}
}
