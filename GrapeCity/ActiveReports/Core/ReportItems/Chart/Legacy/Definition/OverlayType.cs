/*
 * Chart definition overlay kinds: two reference forms, a line and a band, followed by eleven
 * trendline variants. Members take implicit values from zero, so ReferenceLine is 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum OverlayType
	{
		ReferenceLine,
		ReferenceBand,
		LinearTrendline,
		ExponentialTrendline,
		PowerTrendline,
		LogarithmicTrendline,
		PolynomialTrendline,
		FourierTrendline,
		MovingAverageTrendline,
		CumulativeMovingAverageTrendline,
		ExponentialMovingAverageTrendline,
		WeightedMovingAverageTrendline,
		MovingAnnualTotalTrendline,
	}
}
