/*
 * Describes one chart plot: its type, its series and category groupings, its data series, its
 * color, size and shape legend series, its PlotConfig settings and its data-element output names.
 * The internal members answer capability questions by switching on Type. Some also look at Config,
 * the grouping counts or the series values. Callers use them to ask whether the plot can be
 * treated as XY, which legends it offers, and whether points take tooltips, borders, backgrounds
 * or markers.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Represents the plot in a chart an its properties.
    /// </summary>
    /// <remarks>
    /// <para>
    /// A Plot is a platform on which a chart is drawn, consisting of a number of series.
    /// It defines the plot type (column, bar, line, etc.), and it may also contain grouping
    /// that collects data into series and categories.
    /// </para>
    /// </remarks>
    public class Plot
	{
		public string Name { get; set; } = "";

		public PlotType Type { get; set; }

		public SeriesGroupingCollection SeriesGroupings { get; } = new SeriesGroupingCollection();

		public CategoryGroupingCollection CategoryGroupings { get; } = new CategoryGroupingCollection();

		public DataSeriesCollection DataSeries { get; } = new DataSeriesCollection();

		public ColorLegendSeries ColorSeries { get; set; } = new ColorLegendSeries();

		public SizeLegendSeries SizeSeries { get; set; } = new SizeLegendSeries();

		public ShapeLegendSeries ShapeSeries { get; set; } = new ShapeLegendSeries();

		public PlotConfig Config { get; set; } = new PlotConfig();

		public string DataCollectionName { get; set; } = "Plot_Collection";

		public string DataElementName { get; set; } = "Plot";

		public DataElementOutput DataElementOutput { get; set; }

		/// <summary>
		/// True only when the type is XY-capable, there are no category groupings and every data
		/// series has at least two values. With no data series at all, All yields true, so an empty
		/// Scatter plot counts as XY.
		/// </summary>
		internal bool IsXYType()
		{
			if (IsXYSupported)
			{
				if (CategoryGroupings.Count == 0)
				{
					return DataSeries.All((DataSeries series) => series.Values.Count >= 2);
				}

				return false;
			}

			return false;
		}

		/// <summary>
		/// Scatter, Bubble and Line plus their radar forms; any other type is never XY.
		/// </summary>
		internal bool IsXYSupported => Type == PlotType.Scatter || Type == PlotType.RadarScatter || Type == PlotType.Bubble || Type == PlotType.RadarBubble || Type == PlotType.Line || Type == PlotType.RadarLine;

		/// <summary>
		/// Builds a new list on each read. Line types offer color, shape and size legends, Scatter
		/// types offer color and shape, and Bubble types offer color and size. The other listed
		/// types offer color only.
		/// </summary>
		public List<LegendType> SupportedLegends
		{
			get
			{
				List<LegendType> list = new List<LegendType>();
				// A type with no case here, such as Candlestick, yields an empty list.
				switch (Type)
				{

					case PlotType.Column:
					case PlotType.Bar:

					case PlotType.Pie:
					case PlotType.Area:
					case PlotType.Pyramid:
					case PlotType.Funnel:
					case PlotType.Gantt:
					case PlotType.PolarColumn:
					case PlotType.PolarBar:
					case PlotType.RadarArea:
					case PlotType.RangeArea:

					case PlotType.RangeBar:
					case PlotType.RangeColumn:
					case PlotType.Gauge:
						list.Add(LegendType.Color);
						break;
					case PlotType.Line:
					case PlotType.RadarLine:
						list.AddRange(new[]
						{
							LegendType.Color,
							LegendType.Shape,
							LegendType.Size
						});
						break;
					case PlotType.Scatter:
					case PlotType.RadarScatter:
						list.AddRange(new[]
						{
							LegendType.Color,
							LegendType.Shape
						});
						break;
					case PlotType.Bubble:
					case PlotType.RadarBubble:
						list.AddRange(new[]
						{
							LegendType.Color,
							LegendType.Size
						});
						break;
				}
				return list;
			}
		}

		/// <summary>
		/// Only Candlestick, HighLowClose and HighLowOpenClose return false; every other type,
		/// listed or not, returns true.
		/// </summary>
		internal bool SupportsPointTooltips
		{
			get
			{
				switch (Type)
				{

					case PlotType.Column:
					case PlotType.Bar:
					case PlotType.Line:
					case PlotType.Pie:
					case PlotType.Area:
					case PlotType.Pyramid:
					case PlotType.Funnel:
					case PlotType.Scatter:
					case PlotType.Bubble:
					case PlotType.Gantt:
					case PlotType.PolarColumn:
					case PlotType.PolarBar:
					case PlotType.RadarArea:
					case PlotType.RadarBubble:
					case PlotType.RadarScatter:
					case PlotType.RadarLine:
					case PlotType.RangeArea:
					case PlotType.RangeBar:
					case PlotType.RangeColumn:
					case PlotType.Gauge:
						return true;

					case PlotType.Candlestick:
					case PlotType.HighLowClose:
					case PlotType.HighLowOpenClose:
						return false;

					default:
						return true;
				}
			}
		}

		/// <summary>
		/// Line, area, scatter, bubble and their radar or range forms return false, as does any
		/// unlisted type. Column, bar, pie, funnel, Candlestick and high-low types return true.
		/// </summary>
		internal bool SupportsPointBorders
		{
			get
			{
				switch (Type)
				{

					case PlotType.Line:

					case PlotType.Area:
					case PlotType.Scatter:
					case PlotType.Bubble:
					case PlotType.RadarArea:
					case PlotType.RadarBubble:
					case PlotType.RadarScatter:
					case PlotType.RadarLine:
					case PlotType.RangeArea:
						return false;

					case PlotType.Column:
					case PlotType.Bar:
					case PlotType.Pie:
					case PlotType.Pyramid:
					case PlotType.Funnel:
					case PlotType.Gantt:
					case PlotType.Candlestick:
					case PlotType.HighLowClose:
					case PlotType.HighLowOpenClose:
					case PlotType.PolarColumn:
					case PlotType.PolarBar:
					case PlotType.RangeBar:
					case PlotType.RangeColumn:
					case PlotType.Gauge:
						return true;

					default:
						return false;
				}
			}
		}

		/// <summary>
		/// Differs from SupportsPointBorders only in two ways: the two high-low types return false
		/// here, and unlisted types default to true.
		/// </summary>
		internal bool SupportsPointBackground
		{
			get
			{
				switch (Type)
				{

					case PlotType.Column:
					case PlotType.Bar:
					case PlotType.Pie:
					case PlotType.Pyramid:
					case PlotType.Funnel:
					case PlotType.Gantt:
					case PlotType.Candlestick:
					case PlotType.PolarColumn:
					case PlotType.PolarBar:
					case PlotType.RangeBar:
					case PlotType.RangeColumn:
					case PlotType.Gauge:
						return true;

					case PlotType.Line:

					case PlotType.Area:
					case PlotType.Scatter:
					case PlotType.Bubble:
					case PlotType.HighLowClose:
					case PlotType.HighLowOpenClose:
					case PlotType.RadarArea:
					case PlotType.RadarBubble:
					case PlotType.RadarScatter:
					case PlotType.RadarLine:
					case PlotType.RangeArea:
						return false;

					default:
						return true;
				}
			}
		}

		internal bool ApplyDataTransform
		{
			get
			{
				// && binds tighter than ||, so Pie, Funnel and Pyramid qualify in any arrangement,
				// while Bar and Column qualify only when stacked. All of them also need at least
				// two data series, and the result is true only without series groupings. Example:
				// a stacked Column plot with three series and no series groupings gives true,
				// while the same plot with one series gives false.
				if ((Type == PlotType.Pie || Type == PlotType.Funnel || Type == PlotType.Pyramid || (Type == PlotType.Bar || Type == PlotType.Column) && Config.SeriesArrangement == Arrangement.Stack) && DataSeries.Count >= 2)
				{
					return SeriesGroupings.Count == 0;
				}

				return false;
			}
		}

		/// <summary>
		/// Substrings searched for in the PlotType name by SupportsPointMarkers.
		/// </summary>
		private static string[] MarkersPlots = new[]
		{
			"Scatter",
			"Line",
			"Bubble"
		};

		/// <summary>
		/// Matches against Type.ToString(), so any type whose name contains Scatter, Line or Bubble
		/// qualifies; for example, RadarLine matches through Line.
		/// </summary>
		internal bool SupportsPointMarkers => MarkersPlots.Any((string name) => Type.ToString().Contains(name));
	}
}
