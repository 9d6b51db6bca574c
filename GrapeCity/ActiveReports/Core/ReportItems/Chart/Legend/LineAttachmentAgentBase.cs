namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class LineAttachmentAgentBase : AttachmentAgent
	{
		/// <summary>
		/// Gets line render info instance
		/// </summary>
		/// <param name="item">annotation item</param>
		public abstract ILineEndpoints lineAttachmentInfo(IInterfaceQueryable item);

		public override string _type()
		{
			return "line";
		}

		public override bool _filter(IInterfaceQueryable item)
		{
			return true;
		}

		public override void _onAttached(IOverlayView3 view)
		{
		}
	}
}
