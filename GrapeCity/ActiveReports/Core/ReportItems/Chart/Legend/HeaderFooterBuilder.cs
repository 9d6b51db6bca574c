/*
 * Builds the chart header and footer options from a report header/footer model. Both methods do
 * the same mapping and differ only in the option type they return. The line style serves as the
 * box style, with its fill taken from the background colour. The height is set only when present
 * and not NaN, and it is given as a percentage.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class HeaderFooterBuilder
	{
		public static ChartTitle GetHeader(IHeaderFooter header, bool animationEnabled)
		{
			// The style object is changed after creation, so the Fill set here replaces whatever
			// fill GetLineStyle produced.
			var style = header.Style.GetLineStyle(animationEnabled);
			style.Fill = header.Style.BackgroundColor.CreateColorOption();
			return new ChartTitle()
			{
				hAlign = header.HAlign.ToString().ParseEnum<HAlign>(),
				height = header.Height != null && !double.IsNaN(header.Height.Value) ? header.Height.Value.CreateValueOption(ValueOptionType.Percentage) : null,
				vAlign = header.VAlign.ToString().ParseEnum<VAlign>(),
				title = header.Title,
				style = style,
				textStyle = header.Style.GetTextStyle(),
				padding = header.Style.GetPaddings()
			};
		}
		public static TitleOption GetFooter(IHeaderFooter footer, bool animationEnabled)
		{
			// Same mapping as GetHeader, but the result is a TitleOption instead of a ChartTitle.
			var style = footer.Style.GetLineStyle(animationEnabled);
			style.Fill = footer.Style.BackgroundColor.CreateColorOption();
			return new TitleOption()
			{
				hAlign = footer.HAlign.ToString().ParseEnum<HAlign>(),
				height = footer.Height != null && !double.IsNaN(footer.Height.Value) ? footer.Height.Value.CreateValueOption(ValueOptionType.Percentage) : null,
				vAlign = footer.VAlign.ToString().ParseEnum<VAlign>(),
				title = footer.Title,
				style = style,
				textStyle = footer.Style.GetTextStyle(),
				padding = footer.Style.GetPaddings()
			};
		}
	}
}
