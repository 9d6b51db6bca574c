/*
 * Maps a chart's plot type and subtype strings to a ChartTypeInfo that holds a PlotType, a stacked
 * or clustered Arrangement and a default sort. It also reports which category, color, size, shape
 * and series encodings each plot type supports, and whether that type is radial or draws a single
 * figure. GetInfo is the entry point: it picks PlotType and Arrangement from the pair of strings,
 * then sets DefaultSortType from the subtype alone. The Supports* methods, IsRadial and
 * IsOneFigure read only PlotType, so their answers depend on GetInfo or a caller having set it
 * first.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ChartTypeInfo
	{
		public PlotType PlotType { get; set; }
		public Arrangement Arrangement { get; set; }
		public SortType DefaultSortType { get; set; }

		public bool SupportsCategoryEncoding()
		{
			switch (PlotType)
			{
				case PlotType.Pie:
				case PlotType.PolarBar:
				case PlotType.PolarColumn:
					return false;
			}
			return true;
		}

		public bool SupportsColorEncoding()
		{
			switch (PlotType)
			{
				case PlotType.Pyramid:
				case PlotType.Funnel:
				case PlotType.Pie:
				case PlotType.Gauge:
					return false;
			}
			return true;
		}

		/// <summary>
		/// Size support is opt-in: only these four plot types return true, and every other type
		/// returns false.
		/// </summary>
		public bool SupportsSizeEncoding()
		{
			switch (PlotType)
			{
				case PlotType.Line:
				case PlotType.Bubble:
				case PlotType.RadarBubble:
				case PlotType.RadarLine:
					return true;
 			}
			return false;
		}

		/// <summary>
		/// Shape support is also opt-in, and its list differs from the size list: Scatter and
		/// RadarScatter are in it, while Bubble and RadarLine are not.
		/// </summary>
		public bool SupportsShapeEncoding()
		{
			switch (PlotType)
			{
				case PlotType.Line:
				case PlotType.Scatter:
				case PlotType.RadarBubble:
				case PlotType.RadarScatter:
					return true;
			}
			return false;
		}

		public bool SupportsSeriesEncoding()
		{
			switch (PlotType)
			{
				case PlotType.Pyramid:
				case PlotType.Funnel:
				case PlotType.Pie:
					return false;
			}
			return true;
		}

		public bool IsRadial()
		{
			switch (PlotType)
			{
				case PlotType.Pie:
				case PlotType.RadarArea:
				case PlotType.RadarBubble:
				case PlotType.RadarLine:
				case PlotType.RadarScatter:
				case PlotType.PolarBar:
				case PlotType.PolarColumn:
					return true;
			}
			return false;
		}
	}

	internal static class ChartTypeExtensions
	{
		/// <summary>
		/// Returns whether only one figure can be drawn (Pie, Pyramid, ...)
		/// </summary>
		public static bool IsOneFigure(this ChartTypeInfo pi)
		{
			// This list covers every type that IsRadial accepts, plus Pyramid, Funnel and Gantt.
			switch (pi.PlotType)
			{
				case PlotType.Pie:
				case PlotType.Pyramid:
				case PlotType.Funnel:
				case PlotType.RadarArea:
				case PlotType.RadarBubble:
				case PlotType.RadarLine:
				case PlotType.RadarScatter:
				case PlotType.PolarBar:
				case PlotType.Gantt:
				case PlotType.PolarColumn:
					return true;
			}
			return false;
		}

		public static ChartTypeInfo GetInfo(string plotType, string subType)
		{
			var ret = new ChartTypeInfo();
			// An unrecognised plotType leaves PlotType and Arrangement at their enum defaults.
			// DefaultSortType is still set from the subtype.
			switch (plotType)
			{
				case "Column":
					ret.PlotType = PlotType.Column;
					ret.Arrangement = GetSubTypeArrangement(subType);
					break;
				case "Bar":
					ret.PlotType = PlotType.Bar;
					ret.Arrangement = GetSubTypeArrangement(subType);
					break;
				case "Line":
					ret.PlotType = PlotType.Line;
					ret.Arrangement = Arrangement.Cluster;
					break;
				case "Area":
					ret.PlotType = PlotType.Area;
					ret.Arrangement = GetSubTypeArrangement(subType);
					break;
				case "Scatter":
					// An empty subtype counts as Plain. A subtype that matches none of the
					// branches leaves PlotType unset.
					if (subType == "Plain" || subType == "")
					{
						ret.PlotType = PlotType.Scatter;
						ret.Arrangement = Arrangement.Cluster;
					}
					if (subType == "Bubble")
					{
						ret.PlotType = PlotType.Bubble;
						ret.Arrangement = Arrangement.Cluster;
					}
					break;
				case "Polar":
					// Radar maps to the radar area plot, while Plain or an empty subtype maps to
					// the radar line plot.
					if (subType == "Radar")
					{
						ret.PlotType = PlotType.RadarArea;
						ret.Arrangement = Arrangement.Cluster;
					}
					if (subType == "Plain" || subType == "")
					{
						ret.PlotType = PlotType.RadarLine;
						ret.Arrangement = Arrangement.Cluster;
					}
					break;
				case "Shape":
					if (subType == "Pyramid")
					{
						ret.PlotType = PlotType.Pyramid;
						ret.Arrangement = Arrangement.Stack;
					}

					if (subType == "Funnel")
					{
						ret.PlotType = PlotType.Funnel;
						ret.Arrangement = Arrangement.Stack;
					}

					if (subType == "Pie" || subType == "ExplodedPie")
					{
						ret.PlotType = PlotType.Pie;
						ret.Arrangement = Arrangement.Stack;
					}
					// The doughnut subtypes give the same Pie type and Stack arrangement as pie,
					// so the result does not tell doughnut and pie apart.
					if (subType == "Doughnut" || subType == "ExplodedDoughnut")
					{
						ret.PlotType = PlotType.Pie;
						ret.Arrangement = Arrangement.Stack;
					}
					break;
				case "Range":
					if (subType == "Stock")
					{
						ret.PlotType = PlotType.HighLowOpenClose;
						ret.Arrangement = Arrangement.Cluster;
					}
					// BoxPlot and Candlestick both produce Candlestick. In a Range chart, Bar
					// becomes Gantt.
					if (subType == "BoxPlot")
					{
						ret.PlotType = PlotType.Candlestick;
						ret.Arrangement = Arrangement.Cluster;
					}
					if (subType == "Candlestick")
					{
						ret.PlotType = PlotType.Candlestick;
						ret.Arrangement = Arrangement.Cluster;
					}
					if (subType == "Bar")
					{
						ret.PlotType = PlotType.Gantt;
						ret.Arrangement = Arrangement.Cluster;
					}
					break;
			}
			// For example, ("Shape", "Funnel") gives Funnel, Stack and Descending, while
			// ("Column", "Stacked") gives Column, Stack and None.
			ret.DefaultSortType = GetSubTypeSortDescr(subType);
			return ret;
		}

		private static SortType GetSubTypeSortDescr(string subType)
		{
			// Only Pyramid sorts ascending and only Funnel sorts descending. Any other subtype
			// gives None.
			switch (subType)
			{
				case "Pyramid":
					return SortType.Ascending;
				case "Funnel":
					return SortType.Descending;
				default:
					return SortType.None;
			}
		}

		private static Arrangement GetSubTypeArrangement(string subType)
		{
			switch (subType)
			{
				// Only these two subtypes stack. For example, "Plain" or an empty string yields
				// Cluster.
				case "Stacked":
				case "PercentStacked":
					return Arrangement.Stack;
			}
			return Arrangement.Cluster;
		}
	}
}
