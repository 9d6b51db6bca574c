/*
 * Copies visibility, placement and styles from a legend layout onto a series, cloning each style.
 * Maximum size comes from the options when they are given, and nothing happens without a layout.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class LegendStyleCopier
	{
		public static void CopyStyles(LegendOptions2 options, LegendSeries series, LegendLayout5 layout)
		{
			if (layout != null)
			{
				series.Hidden = layout.Hidden;
				series.Orientation = ChartConverter3.ConvertOrientation(layout.Orientation);
				series.Position = ChartConverter3.ConvertPosition(layout.Position);
				series.Style = layout.Style.Clone();
				series.TextStyle = layout.TextStyle.Clone();
				series.TitleStyle = layout.TitleStyle.Clone();
				if (options != null)
				{
					series.MaxHeight = options.MaxHeight;
					series.MaxWidth = options.MaxWidth;
				}
			}
		}
	}
}
