/*
 * Plot chart kinds numbered from zero, so Custom is the default. Cartesian, pie, financial, polar,
 * radar, range and gauge forms follow.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum PlotChartType
	{
		Custom,
		Column,
		Bar,
		Line,
		Pie,
		Area,
		Pyramid,
		Funnel,
		Scatter,
		Bubble,
		Gantt,
		Candlestick,
		HighLowClose,
		HighLowOpenClose,
		PolarColumn,
		PolarBar,
		RadarArea,
		RadarBubble,
		RadarScatter,
		RadarLine,
		RangeArea,
		RangeBar,
		RangeColumn,
		Gauge,
	}
}
