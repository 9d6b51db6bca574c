/*
 * Converts a chart definition line into a page report border with the same style, width and color.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class LineConverter
	{
		/// <summary>
		/// The line must not be null, since its fields are read directly.
		/// </summary>
		public static GrapeCity.ActiveReports.PageReportModel.Border LineToBoder(
			GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Line chartLine)
		{
			return new GrapeCity.ActiveReports.PageReportModel.Border(chartLine.Style, chartLine.Width, chartLine.Color);
		}
	}
}
