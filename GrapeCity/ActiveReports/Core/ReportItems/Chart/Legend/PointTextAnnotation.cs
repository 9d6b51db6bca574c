/*
 * Text annotation tied to one data point view; its id hashes a fixed prefix, the point view's id
 * and the owner's id, so each point and owner pair gets its own id.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PointTextAnnotation<TOptions, TDefinition, THost> : TextAnnotationBase<TOptions, TDefinition, THost> where TOptions : IAnnotationOptions where TDefinition : IOverlayDefinition where THost : AnnotationOverlayHost, IDefinitionProvider<TDefinition>, IDataSource<TOptions>
	{
		protected readonly IPointView pointView;

		public PointTextAnnotation(THost host, GroupView view, IPointView pointView, IAnnotationGroupView groupView) : base(host, view, groupView)
		{
			this.pointView = pointView;
		}

		protected override string ComputeId()
		{
			return HashHelper._hashCode(ResourceStrings.LookupString("", 61484) + pointView.Id() + _owner.Id());
		}
	}
}
