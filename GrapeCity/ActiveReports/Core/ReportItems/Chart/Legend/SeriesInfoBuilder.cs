/*
 * Builds DataPointInfo records from plot data points and turns sets of them into condition
 * strings. GetPointValues is the entry point for one point: it fills the values by plot type, then
 * the category, then the series group, and with ApplyDataTransform it finally replaces the group
 * with the first value caption. The Convert methods take many records and emit name/value sections
 * through FormatCondition, joined by ContainerDelimeter. Each section holds a field name followed
 * by the distinct values, with every token ended by ValueDelimeter. Which fields are read depends
 * on the plot type, matching the fields AddSeriesValuesInfos set for that type.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.Enterprise.Data.Expressions;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class SeriesInfoBuilder
	{
		/// <summary>
		/// Separates whole name/value sections in the strings built by the Convert methods.
		/// </summary>
		internal const string ContainerDelimeter = "\0AND\0";
		internal const char ValueDelimeter = '\0';
		/// <summary>
		/// Fills the value fields and the ValueDefinition caption for one point, choosing a branch
		/// by plot type; a point with no data values gets an empty record.
		/// </summary>
		public static DataPointInfo AddSeriesValuesInfos(Plot plot, IPlotDataPoint dataPoint, IExpressionEvaluatorService evaluator)
		{
			bool flag = plot.Config.ShowNulls == ShowNulls.Zeros;
			// Nulls become 0 only for non-XY plots that show nulls as zeros; XY records keep their
			// raw X and Y.
			DataPointInfo info = new DataPointInfo(!plot.IsXYType() && flag);
			if (dataPoint.DataValues.Length == 0)
			{
				return info;
			}
			if (plot.IsXYType())
			{
				// For XY plots the first value is X and the second is Y, so the caption comes from
				// the second definition.
				string valueDefinition = DvOptionBuilder.GetDataValueCaption(dataPoint.DataSeriesDefinition.Values[1], evaluator, false, false);
				info.ValueDefinition = valueDefinition;
				info.X = dataPoint.DataValues[0];
				info.Y = dataPoint.DataValues[1];
			}
			else if (plot.Type == PlotType.HighLowOpenClose || plot.Type == PlotType.HighLowClose || plot.Type == PlotType.Candlestick)
			{
				// HighLowClose uses the first three definitions (high, low, close); the other two
				// types use four, adding open.
				int num = (plot.Type != PlotType.HighLowClose) ? 4 : 3;
				Func<DataValue, bool> predicateDv = (DataValue dv) => !dv.Value.IsNullOrEmpty();
				// Only captions of non-empty definitions are joined with '-', so empty slots add
				// no text.
				string value = string.Join("-", from dv in dataPoint.DataSeriesDefinition.Values.Take(num)
				where predicateDv(dv)
				select DvOptionBuilder.GetDataValueCaption(dv, evaluator, false, false));
				info.ValueDefinition = value;
				if (plot.Type == PlotType.Candlestick || plot.Type == PlotType.HighLowOpenClose)
				{
					info.High = dataPoint.DataValues[0];
					info.Low = dataPoint.DataValues[1];
					// Open is taken from the third value only when at least three values exist and
					// the third definition has an expression; otherwise it stays null, as Close
					// does for the fourth.
					info.Open = ((dataPoint.DataValues.Count<object>() > 2 && !dataPoint.DataSeriesDefinition.Values[2].Value.IsNullOrEmpty()) ? dataPoint.DataValues[2] : null);
					info.Close = ((dataPoint.DataValues.Count<object>() > 3 && !dataPoint.DataSeriesDefinition.Values[3].Value.IsNullOrEmpty()) ? dataPoint.DataValues[3] : null);
				}
				else if (plot.Type == PlotType.HighLowClose)
				{
					info.High = dataPoint.DataValues[0];
					info.Low = dataPoint.DataValues[1];
					info.Close = ((dataPoint.DataValues.Count<object>() > 2 && !dataPoint.DataSeriesDefinition.Values[2].Value.IsNullOrEmpty()) ? dataPoint.DataValues[2] : null);
				}
			}
			else if (plot.Type == PlotType.Gantt || plot.Type == PlotType.RangeArea || plot.Type == PlotType.RangeColumn || plot.Type == PlotType.RangeBar)
			{
				// The first two definitions give lower then upper; the query is lazy, so First and
				// Last evaluate the captions again.
				IEnumerable<string> enumerable = from dv in dataPoint.DataSeriesDefinition.Values.Take(2)
				select DvOptionBuilder.GetDataValueCaption(dv, evaluator, false, false);
				string value2 = string.Join("-", enumerable);
				info.ValueDefinition = value2;
				info.Lower = dataPoint.DataValues[0];
				info.LowerName = enumerable.First<string>();
				info.Upper = dataPoint.DataValues[1];
				info.UpperName = enumerable.Last<string>();
			}
			else if (plot.IsXYSupported && !plot.IsXYType() && dataPoint.DataSeriesDefinition.Values.Count > 1)
			{
				info.ValueDefinition = DvOptionBuilder.GetDataValueCaption(dataPoint.DataSeriesDefinition.Values[1], evaluator, false, false);
				info.Value = dataPoint.DataValues[1];
			}
			else if (dataPoint.DataSeriesDefinition.Values.Count > 0)
			{
				if (!plot.ApplyDataTransform)
				{
					info.ValueDefinition = DvOptionBuilder.GetDataValueCaption(dataPoint.DataSeriesDefinition.Values[0], evaluator, false, false);
					info.Value = dataPoint.DataValues[0];
				}
				else
				{
					// With a data transform, the caption joins the first-value captions of every
					// series that has one, with no separator.
					IEnumerable<string> value3 = from part in plot.DataSeries
					where part.Values.FirstOrDefault<DataValue>() != null
					select DvOptionBuilder.GetDataValueCaption(part.Values[0], evaluator, false, false);
					info.ValueDefinition = string.Join("", value3);
					info.Value = dataPoint.DataValues[0];
				}
			}
			return info;
		}
		/// <summary>
		/// Builds a record holding only ValueDefinition for a whole series: the second definition's
		/// caption for XY-style series, else the non-empty captions joined with '-'.
		/// </summary>
		public static DataPointInfo AddSeriesValueDefinitinoInfo(Plot plot, DataSeries series, IExpressionEvaluatorService evaluator)
		{
			DataPointInfo result = new DataPointInfo();
			if (plot.IsXYType() || (!plot.IsXYType() && plot.IsXYSupported && series.Values.Count > 1))
			{
				string valueDefinition = DvOptionBuilder.GetDataValueCaption(series.Values[1], evaluator, false, false);
				result.ValueDefinition = valueDefinition;
			}
			else
			{
				IEnumerable<string> enumerable = from dv in series.Values
				where !dv.Value.IsNullOrEmpty()
				select DvOptionBuilder.GetDataValueCaption(dv, evaluator, false, false);
				string valueDefinition2 = string.Join("-", enumerable);
				result.ValueDefinition = valueDefinition2;
			}
			return result;
		}
		public static DataPointInfo AddSeriesGroupInfo(Plot plot, IPlotDataPoint dataPoint, DataPointInfo info)
		{
			// Financial plot types never get a series group here.
			if (plot.Type != PlotType.HighLowOpenClose && plot.Type != PlotType.Candlestick && plot.Type != PlotType.HighLowClose && dataPoint.SeriesGroupInfo != null)
			{
				GroupInfo seriesGroupInfo = dataPoint.SeriesGroupInfo;
				List<object> list = new List<object>();
				// Walks from the point's innermost group up through its parents, so values are
				// listed child first.
				while (seriesGroupInfo != null)
				{
					list.Add(seriesGroupInfo.InternalGroupingValues);
					seriesGroupInfo = seriesGroupInfo.Parent;
				}
				// Two or more levels are joined as text, e.g. child 'A' and parent 'B' give 'A -
				// B'; one level keeps its raw object; none gives null.
				object seriesGroup = (list.Count > 1) ? string.Join<object>(" - ", list) : ((list.Count == 1) ? list[0] : null);
				info.SeriesGroup = seriesGroup;
			}
			return info;
		}
		public static DataPointInfo AddCategoryInfo(Plot plot, IPlotDataPoint dataPoint, DataPointInfo info)
		{
			// XY plots have no category, and a null grouping value leaves Category unchanged.
			if (!plot.IsXYType() && dataPoint.CategoryGroupInfo != null && dataPoint.CategoryGroupInfo.InternalGroupingValue != null)
			{
				info.Category = dataPoint.CategoryGroupInfo.InternalGroupingValue;
			}
			return info;
		}
		public static DataPointInfo GetPointValues(Plot plot, IPlotDataPoint dataPoint, IExpressionEvaluatorService evaluator)
		{
			DataPointInfo info = SeriesInfoBuilder.AddSeriesValuesInfos(plot, dataPoint, evaluator);
			info = SeriesInfoBuilder.AddCategoryInfo(plot, dataPoint, info);
			info = SeriesInfoBuilder.AddSeriesGroupInfo(plot, dataPoint, info);
			// Runs after AddSeriesGroupInfo, so with a data transform the caption of the first
			// value definition replaces any group computed above.
			if (plot.ApplyDataTransform)
			{
				info.SeriesGroup = DvOptionBuilder.GetDataValueCaption(dataPoint.DataSeriesDefinition.Values[0], evaluator, false, false);
			}
			return info;
		}
		/// <summary>
		/// Emits only the valueDefinition section, or an empty string when no record has a
		/// ValueDefinition.
		/// </summary>
		public static string ConvertValueDefitionToRuleCondition(IEnumerable<DataPointInfo> infos)
		{
			string text = string.Empty;
			IEnumerable<object> values = infos.Any((DataPointInfo info) => info.ValueDefinition != null) ? (from info in infos
			select info.ValueDefinition) : null;
			return text + ((values != null) ? SeriesInfoBuilder.FormatCondition("current.parent.valueDefinition", values) : string.Empty);
		}
		/// <summary>
		/// Writes one section per field the plot type uses, each followed by ContainerDelimeter,
		/// then optional dimension, detail and valueDefinition sections; the valueDefinition
		/// section, when present, comes last with no delimiter after it.
		/// </summary>
		public static string ConvertToRuleCondition(IEnumerable<DataPointInfo> infos, IPlot plot)
		{
			string text = string.Empty;
			if (plot.Definition.IsXYType())
			{
				text = text + SeriesInfoBuilder.FormatCondition("current.dimension", from info in infos
				select info.X) + "\0AND\0";
				// Y goes under current.value when nulls are shown as zeros, else under
				// current.data.value; the general value branch below makes the same choice.
				text = text + SeriesInfoBuilder.FormatCondition((plot.Config.ShowNulls == ShowNulls.Zeros) ? "current.value" : "current.data.value", from info in infos
				select info.Y) + "\0AND\0";
			}
			else if (plot.Type == PlotType.Candlestick || plot.Type == PlotType.HighLowOpenClose || plot.Type == PlotType.HighLowClose)
			{
				text = text + SeriesInfoBuilder.FormatCondition("current.data.high", from info in infos
				select info.High) + "\0AND\0";
				text = text + SeriesInfoBuilder.FormatCondition("current.data.low", from info in infos
				select info.Low) + "\0AND\0";
				text = text + SeriesInfoBuilder.FormatCondition("current.data.close", from info in infos
				select info.Close) + "\0AND\0";
				// Open is added only for the types that fill it; for HighLowClose it is never set.
				if (plot.Type != PlotType.HighLowClose)
				{
					text = text + SeriesInfoBuilder.FormatCondition("current.data.open", from info in infos
					select info.Open) + "\0AND\0";
				}
			}
			else if (plot.Type == PlotType.Gantt)
			{
				text = text + SeriesInfoBuilder.FormatCondition("current.data.upper", from info in infos
				select info.Upper) + "\0AND\0";
				text = text + SeriesInfoBuilder.FormatCondition("current.data.lower", from info in infos
				select info.Lower) + "\0AND\0";
			}
			else if (plot.Type == PlotType.RangeArea || plot.Type == PlotType.RangeBar || plot.Type == PlotType.RangeColumn)
			{
				string text2 = text;
				string text3 = "current.item.";
				// Field names come from the first record's captions, e.g. 'current.item.' plus the
				// upper definition caption; an empty sequence or a null name leaves only the
				// prefix.
				object upperName = infos.FirstOrDefault<DataPointInfo>()?.UpperName;
				text = text2 + SeriesInfoBuilder.FormatCondition(text3 + ((upperName != null) ? upperName.ToString() : null), from info in infos
				select info.Upper) + "\0AND\0";
				string text4 = text;
				string text5 = "current.item.";
				object lowerName = infos.FirstOrDefault<DataPointInfo>()?.LowerName;
				text = text4 + SeriesInfoBuilder.FormatCondition(text5 + ((lowerName != null) ? lowerName.ToString() : null), from info in infos
				select info.Lower) + "\0AND\0";
			}
			else
			{
				IEnumerable<object> values = from info in infos
				select info.Value;
				text = text + SeriesInfoBuilder.FormatCondition((plot.Config.ShowNulls == ShowNulls.Zeros) ? "current.value" : "current.data.value", values) + "\0AND\0";
			}
			// Once any record has a category, every record's category is listed, nulls included,
			// and FormatCondition writes each null as 'null'.
			IEnumerable<object> values2 = infos.Any((DataPointInfo info) => info.Category != null) ? (from info in infos
			select info.Category) : null;
			IEnumerable<object> values3 = infos.Any((DataPointInfo info) => info.SeriesGroup != null) ? (from info in infos
			select info.SeriesGroup) : null;
			text += ((values2 != null) ? (SeriesInfoBuilder.FormatCondition("current.dimension", values2) + "\0AND\0") : string.Empty);
			text += ((values3 != null) ? (SeriesInfoBuilder.FormatCondition("current.detail", values3) + "\0AND\0") : string.Empty);
			IEnumerable<object> values4 = infos.Any((DataPointInfo info) => info.ValueDefinition != null) ? (from info in infos
			select info.ValueDefinition) : null;
			return text + ((values4 != null) ? SeriesInfoBuilder.FormatCondition("current.parent.valueDefinition", values4) : string.Empty);
		}
		/// <summary>
		/// Produces only the detail and valueDefinition sections, in the same order and format as
		/// the end of ConvertToRuleCondition.
		/// </summary>
		public static string ConvertToDetailRuleCondition(IEnumerable<DataPointInfo> infos, IPlot plot)
		{
			string text = string.Empty;
			IEnumerable<object> values = infos.Any((DataPointInfo info) => info.SeriesGroup != null) ? (from info in infos
			select info.SeriesGroup) : null;
			string text2 = text + ((values != null) ? (SeriesInfoBuilder.FormatCondition("current.detail", values) + "\0AND\0") : string.Empty);
			IEnumerable<object> values2 = infos.Any((DataPointInfo info) => info.ValueDefinition != null) ? (from info in infos
			select info.ValueDefinition) : null;
			return text2 + ((values2 != null) ? SeriesInfoBuilder.FormatCondition("current.parent.valueDefinition", values2) : string.Empty);
		}
		/// <summary>
		/// Writes the name, then each distinct value, every token ended by ValueDelimeter; e.g.
		/// 'current.value' with values 5, 5, null gives 'current.value', '5' and 'null', each
		/// followed by the zero char.
		/// </summary>
		private static string FormatCondition(string name, IEnumerable<object> values)
		{
			StringBuilder stringBuilder = new StringBuilder();
			stringBuilder.Append(name + "\0");
			IEnumerable<object> enumerable = values.Distinct<object>();
			// With no values the section is the name followed by two terminators, which marks an
			// empty value list.
			if (enumerable.Count<object>() == 0)
			{
				return stringBuilder.Append('\0').ToString();
			}
			foreach (object current in enumerable)
			{
				if (current == null)
				{
					stringBuilder.Append("null");
				}
				else if (current is DateTime)
				{
					DateTime dateTime = (DateTime)current;
					stringBuilder.Append(string.Format(CultureInfo.InvariantCulture.NumberFormat, "{0}", new object[]
					{
						dateTime.Ticks
					}));
				}
				else
				{
					// The invariant number format keeps a decimal such as 1.5 as '1.5' whatever
					// the current culture is.
					stringBuilder.Append(string.Format(CultureInfo.InvariantCulture.NumberFormat, "{0}", new object[]
					{
						current
					}));
				}
				stringBuilder.Append('\0');
			}
			return stringBuilder.ToString();
		}
	}
}
