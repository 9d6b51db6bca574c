/*
 * Walks from a chart view to the control that hosts it and then to that control's surface
 * renderer, returning null as soon as any link in that chain is missing.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
internal class ChartOwnerHelper
{
	public static IControlHost _getControlAsOwnerModel(IChartView view)
	{
		// The interface name comes from ResourceStrings, and a view that does not provide a
		// matching IControlHost yields null through the as cast.
		return view.queryInterface(ResourceStrings.LookupString("", 58937)) as IControlHost;
	}

	public static IChartControl _control(IChartView view)
	{
		IControlHost host = _getControlAsOwnerModel(view);
		if (!((host == null ? 0 : 1) == 0))
		{
			return host._getControl();
		}
		return null;
	}

	public static IChartRenderer _render(IChartView view)
	{
		IChartControl control = _control(view);
		if ((control == null ? 0 : 1) == 0)
		{
			return null;
		}
		IRenderable2 surface = control._getSurfaceRender();
		if (!(surface == null))
		{
			return surface._render();
		}
		return null;
	}
}
}
