/*
 * Supplies the fallback trendline text style: an italic style built from a looked-up resource
 * value and two font family names, with the caller's text style option laid over it.
 */
using GrapeCity.DataVisualization.ArrayExt;
using GrapeCity.GenericExt.System;
using System.Linq.Expressions;

using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Themes;

using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DefaultTrendlineTextStylePolicy : TrendlinePolicyBase
	{
		public static readonly DefaultTrendlineTextStylePolicy _defaultTrendlineExpressionTextStylePolicy = new DefaultTrendlineTextStylePolicy();
		
		public IStyle2 _getTextStyle(TextStyleOption option, CartesianFunctionalTrendlineView view)
		{
			var result = StyleBuilder._buildTextStyle(ResourceStrings.LookupString("", 62981), FontStyle.Italic, @"Segoe UI", @"Calibri");
			// Applied after the defaults, so any setting in the option overrides them.
			ChartStyleConverter._applyTextStyleOption(result, option);
			return result;
		}
	}
}
