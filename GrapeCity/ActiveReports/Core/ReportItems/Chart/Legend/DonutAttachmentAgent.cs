/*
 * Describes one donut point view as a DonutAttachmentInfo holding its shape and axis orientation,
 * and adds attached overlay views to that same point view's overlay list.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Donut attachment agent
	/// </summary>
	internal class DonutAttachmentAgent : DonutAttachmentAgentBase
	{
		private readonly DonutPointView donutView;

		protected DonutPointView GetDonutView()
		{
			return this.donutView;
		}

		public override DonutAttachmentInfo donutAttachmentInfo(IInterfaceQueryable item)
		{
			// The item argument is not consulted; every query describes the one donut view given
			// at construction.
			return this.CreateInfo(GetDonutView());
		}

		///<summary>
		///creates instance of donut attachment agent
		///</summary>
		///<param name="donutView">instance of donut plot view</param>
		public DonutAttachmentAgent(DonutPointView donutView)
		{
			this.donutView = donutView;
		}

		public override void _onAttached(IOverlayView3 view)
		{
			ArrayExtensions.Append(this.GetDonutView()._overlayItemViews(), new IOverlayView3[] { view });
		}

		private DonutAttachmentInfo CreateInfo(DonutPointView view)
		{
			// A null donut view yields null info.
			if (view != null)
			{
				var groupView = view._getCartesianSeriesView()._getCartesianGroupView();
				var info = new DonutAttachmentInfo();
				// The shape comes from the view's own center, radii and angles; the fields below
				// copy it, with the swap and reversal flags read from the view and its cartesian
				// group.
				var shape = view._calculateDonutShapeInfo(view._getCenter().x, view._getCenter().y, view._getRadius(), view._getInnerRadius(), view._getStartAngle(), view._getSweepAngle());

				info.startAngle = shape.startAngle;
				info.radius = shape.radius;
				info.sweep = shape.sweepAngle;
				info.center = shape.center.clone();
				info.innerRadius = shape.innerRadius;
				info.swapAxes = view._getSwapAxes();
				info.xReversed = ChartGeometryHelpers._xReversed(groupView);
				info.yReversed = ChartGeometryHelpers._yReversed(groupView);
				return info;
			}
			return null;
		}
	}
}
