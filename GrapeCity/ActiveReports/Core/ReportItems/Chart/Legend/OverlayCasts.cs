/*
 * Converts a chart element to an overlay model, overlay view or overlay item model only when the
 * element answers queryInterface for the matching name; otherwise null is returned.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class OverlayCasts
	{
		public static IOverlayOptionModel _toOverlayModel(IChartElement3 element)
		{
			if (element.queryInterface("XyAnnotationOverlayModel") == null)
			{
				return null;
			}
			return element as IOverlayOptionModel;
		}

		public static IOverlayItemView _toOverlayView(IChartElement3 element)
		{
			if (element.queryInterface("XyAnnotationOverlayModelView") == null)
			{
				return null;
			}
			// OverlayView answers this name in its queryInterface, so its instances pass the
			// check.
			return element as IOverlayItemView;
		}

		public static IOverlayItemModel _toOverlayItemModel(IChartElement3 element)
		{
			if (element.queryInterface("XyAnnotationItemModel") == null)
			{
				return null;
			}
			return element as IOverlayItemModel;
		}
	}
}
