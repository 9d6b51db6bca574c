/*
 * Holds the plot area's style and its axes and legends collections. SetDefault copies the default
 * background and border, applies the base padding and font size, then calls SetDefault on each
 * legend and axis. Null entries in either collection are skipped.
 */
using System.Collections.ObjectModel;
using GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PlotSettings
	{
		public PlotSettings SetDefault()
		{
			this.Style.BackgroundColor = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BackgroundColor;
			this.Style.Border = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.Border;

			StyleExtensions.SetPaddings(this.Style, ChartRegion.DefaultPadding);
			this.Style.FontSize = ChartRegion.DefaultFontSize;
			// The collections are readonly and initialized, so they are never null; the inner ?.
			// skips null items.
			this.Legends?.ForEach(f => f?.SetDefault());
			this.Axes?.ForEach(f => f?.SetDefault());
			return this;
		}

		public Collection<AxisSettings> Axes
		{
			get { return this.axes; }
		}
		readonly Collection<AxisSettings> axes = new Collection<AxisSettings>();

		public Collection<LegendOptions2> Legends
		{
			get { return this.legends; }
		}
		readonly Collection<LegendOptions2> legends = new Collection<LegendOptions2>();

		public GrapeCity.ActiveReports.PageReportModel.Style Style
		{
			get { return this.style; }
			set { this.style = value; }
		}
		GrapeCity.ActiveReports.PageReportModel.Style style = new GrapeCity.ActiveReports.PageReportModel.Style();
	}
}
