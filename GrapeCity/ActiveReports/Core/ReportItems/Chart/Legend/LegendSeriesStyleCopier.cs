/*
 * Copies a legend's options onto a legend series, including the range options and icon color that
 * only size and shape series carry. It also fills defaults the options leave open: an inherited
 * font size becomes 10pt, and a transparent or inherited background takes the layout's background
 * color.
 */
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.Rdl.Tools;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class LegendSeriesStyleCopier
	{
		public static void CopyStyles(LegendOptions2 options, LegendSeries series, LegendLayout5 layout)
		{
			if (options != null)
			{
				series.Hidden = options.Hidden;
				if (series is SizeLegendSeries sizeLegendSeries)
				{
					// Null range options are skipped; each of the rest is copied as a new object
					// with only its title and upper bound.
					sizeLegendSeries.RangeOptions.AddRange(from m in options.RangeOptions.Select((RangeOption t) => (t == null) ? null : new LegendRangeOption
					{
						Title = t.Title,
						To = t.To
					})
					where m != null
					select m);
					sizeLegendSeries.IconColor = options.IconColor;
				}
				if (series is ShapeLegendSeries shapeLegendSeries)
				{
					shapeLegendSeries.IconColor = options.IconColor;
				}
				series.MaxHeight = options.MaxHeight;
				series.MaxWidth = options.MaxWidth;
				series.Orientation = ChartConverter3.ConvertOrientation(options.Orientation);
				series.Position = ChartConverter3.ConvertPosition(options.Position);
				series.Style = UseDefaultStyle(options.Style, layout);
				series.TextStyle = options.TextStyle;
				if (series.TextStyle.FontSize == "Inherit")
				{
					series.TextStyle.FontSize = "10pt";
				}
				series.Title = options.Title;
				series.TitleStyle = options.TitleStyle;
			}
		}

		/// <summary>
		/// Clones before changing the background so the options' style keeps its value. The layout
		/// must be non-null whenever this branch is taken.
		/// </summary>
		private static Style UseDefaultStyle(Style styleFromRdl, LegendLayout5 layout)
		{
			if (styleFromRdl.BackgroundColor.ToString() == "Transparent" || styleFromRdl.BackgroundColor.ToString() == "Inherit")
			{
				Style style = styleFromRdl.Clone();
				style.BackgroundColor = layout.Style.BackgroundColor;
				return style;
			}
			return styleFromRdl;
		}
	}
}
