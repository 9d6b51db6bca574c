/*
 * Turns the chart's palette setting into a list of palette colour options, with each colour string
 * wrapped by ColorPlat.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.DataVisualization.Options;
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class PaletteBuilder
	{
		private static PaletteColor ColorPlat(string color)
		{
			return new PaletteOptions { color = color.CreateColorOption() };
		}
		public static List<PaletteColor> GetPallete(IChart model)
		{
			if (model.Palette == ChartPalette.Custom)
			{
				// A custom palette is used only if at least one entry is non-empty, and then every
				// entry is converted, empty ones included. Otherwise the Office palette is used.
				return model.CustomPalette != null && model.CustomPalette.Any(p => !String.IsNullOrEmpty(p)) ? model.CustomPalette.Select(c => ColorPlat(c)).ToList() : GetPaletteColors(ChartPalette.Office);
			}
			return GetPaletteColors(model.Palette);
		}
		internal static List<PaletteColor> GetPaletteColors(ChartPalette palette)
		{
			// If the palette lookup returns null, this method returns null too, so callers must
			// handle a null list.
			var palleteColors = ChartPalettes.getPaletteColors(palette.ToString());
			if (palleteColors == null)
			{
				return null;
			}
			return palleteColors.Select(c => ColorPlat(c)).ToList();
		}
	}
}
