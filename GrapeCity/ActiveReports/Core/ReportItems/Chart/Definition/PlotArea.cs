/*
 * Holds a chart plot area's axes and style; the constructor seeds the style with ChartDefaults2's
 * default padding and font size.
 */
using System.Collections.ObjectModel;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
	public class PlotArea
	{
		public Collection<Axis> Axes { get; } = new Collection<Axis>();

		public Style Style { get; set; } = new Style();

		public PlotArea()
		{
			ChartStyleHelper.SetPaddings(Style, ChartDefaults2.DefaultPadding);
			Style.FontSize = ChartDefaults2.DefaultFontSize;
		}
	}
}
