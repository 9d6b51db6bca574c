/*
 * Fixes the agent type to "donut", which the registry matches on, accepts every item, and does
 * nothing on attach.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class DonutAttachmentAgentBase : AttachmentAgent
	{
		public abstract DonutAttachmentInfo donutAttachmentInfo(IInterfaceQueryable item);

		public override string _type()
		{
			return "donut";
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
