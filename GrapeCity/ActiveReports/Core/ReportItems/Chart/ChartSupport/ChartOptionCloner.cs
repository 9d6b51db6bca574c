/*
 * Clones a chart option by testing its runtime type against four option kinds in turn and handing
 * it to that kind's cloner; any other kind raises a ChartException. A static instance is exposed
 * for shared use.
 */
using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
	internal class ChartOptionCloner : CloneProviderBase<ChartOption>
	{
		public ChartOption _cloneOf(ChartOption option)
		{
			if (option is SeriesOption seriesOption)
			{
				return SeriesOptionCloner.a._cloneOf(seriesOption);
			}
			if (option is AxisOption axisOption)
			{
				return AxisOptionCloner.a._cloneOf(axisOption);
			}
			if (option is TitleOption titleOption)
			{
				return TitleOptionCloner.a._cloneOf(titleOption);
			}
			if (option is LegendOption legendOption)
			{
				return LegendOptionCloner.a._cloneOf(legendOption);
			}
			// Null input also ends up here, because the type patterns above never match null.
			throw new ChartException((GrapeCity.DataVisualization.Chart.ErrorCode)ChartMath.a(6), Array.Empty<object>());
		}

		public ChartOptionCloner()
		{
		}
		/// <summary>
		/// Shared instance. The class declares no instance fields of its own.
		/// </summary>
		public static readonly ChartOptionCloner _colorOptionCloneMarker = new ChartOptionCloner();
	}
}
