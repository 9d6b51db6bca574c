/*
 * Wraps the renderer's multi-line measuring in a per-text cache that is valid only while the
 * renderer's font size, family, weight and style match the values stored with it. When any of them
 * changes, the whole cache is thrown away and the call measures fresh. Within one font, a cached
 * result is reused when the overflow mode matches and either the width limit is the same, the
 * limit equals the width that was measured, or the mode is neither Wrap nor Shrink.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class MultiLineTextMeasurer : TextMeasurerBase
	{
		private string cachedFontSize;

		private string cachedFontFamily;

		private string cachedFontWeight;

		/// <summary>
		/// Nullable so that a renderer with no font style set can still match a cached "no style".
		/// </summary>
		private FontStyle? cachedFontStyle;

		private Dictionary<string, TextFitParams> cache;

		public MultiLineTextMeasurer()
		{
			cache = new Dictionary<string, TextFitParams>();
		}

		public IMultiLineMetrics measureMultiLineString(IChartRenderer renderer, string text, double maxWidth, TextOverflow overflow, List<string> lines = null)
		{
			if (renderer.fontSize == cachedFontSize)
			{
				if (renderer.fontFamily == cachedFontFamily)
				{
					if (renderer.fontWeight == cachedFontWeight)
					{
						FontStyle? fontStyle = renderer.fontStyle;
						FontStyle? fontStyle2 = cachedFontStyle;
						// True when both are null, or when both hold the same value.
						if (fontStyle.GetValueOrDefault() == fontStyle2.GetValueOrDefault() & fontStyle.HasValue == fontStyle2.HasValue)
						{
							if (cache.ContainsKey(text))
							{
								TextFitParams cached = cache[text];
								if (cached.Overflow == overflow)
								{
									if (cached.MaxWidth == maxWidth)
									{
										return cached.Metrics;
									}
									// Example: text measured with limit 200 came out 150 wide, so
									// a later request with limit 150 returns that result. For
									// modes other than Wrap and Shrink, the limit does not change
									// the stored result.
									if (maxWidth == cached.Metrics.size.width || (overflow != TextOverflow.Wrap && overflow != TextOverflow.Shrink))
									{
										return cached.Metrics;
									}
								}
							}
							IMultiLineMetrics metrics = renderer.measureMultiLineString(text, maxWidth, overflow, lines);
							// Overwrites any earlier entry, so only the latest width and mode are
							// kept for each text.
							cache[text] = new TextFitParams(maxWidth, overflow, metrics);
							return metrics;
						}
					}
				}
			}
			// Reached when any font property differs, so the old entries no longer describe this
			// font.
			cachedFontSize = renderer.fontSize;
			cachedFontFamily = renderer.fontFamily;
			cachedFontWeight = renderer.fontWeight;
			cachedFontStyle = renderer.fontStyle;
			cache = new Dictionary<string, TextFitParams>();
			IMultiLineMetrics metrics2 = renderer.measureMultiLineString(text, maxWidth, overflow, lines);
			cache[text] = new TextFitParams(maxWidth, overflow, metrics2);
			return metrics2;
		}
	}
}
