/*
 * Turns a chart report item into a tree of DataMember objects for data export. GetData on the item
 * visits each plot that produces output and calls ChartDataBuilder on it before reading its point
 * collection. An XY collection is read with each point labelled by its series group chain; a
 * series-by-category grid is read with each row labelled by series and category grouping values.
 * Each point becomes an object holding its non-null data values plus any color, size or shape
 * legend values found at the same indices. Members marked NoOutput are skipped at chart, plot,
 * series, category and point level.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Export.Text.Page;
using GrapeCity.ActiveReports.Extensibility.Rendering;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ChartDataProvider : IDataRenderer, IRenderer
	{
		/// <summary>
		/// Entry point; the item is cast to IChart without a check, so any other item type throws
		/// InvalidCastException.
		/// </summary>
		public DataMember GetData(IReportItem item)
		{
			var chart = (IChart)item;
			// A suppressed chart is still emitted, but named by chart.Name rather than
			// DataElementName and with no content.
			if (chart.DataElementOutput == DataElementOutput.NoOutput)
			{
				return DataMember.Object(chart.Name, DataMember.Empty);
			}

			if (chart.NoRows)
			{
				return DataMember.Object(chart.DataElementName, DataMember.Empty);
			}

			List<DataMember> rows = GetRowsData(chart).ToList();
			if (rows.Count > 0)
			{
				// The outer collection takes its name from the first plot only, even when rows
				// come from several plots.
				return DataMember.Object(chart.DataElementName, new[] { DataMember.Collection(chart.Plots[0].DataCollectionName, rows) });
			}

			return DataMember.Object(chart.DataElementName, DataMember.Empty);
		}

		private IEnumerable<DataMember> GetRowsData(IChart chart)
		{
			// Yields one member per output plot; a plot whose point collection matches neither
			// known type contributes null.
			foreach (var plot in chart.Plots.Where(p => p.DataElementOutput != DataElementOutput.NoOutput))
			{
				yield return GetData(plot, chart);
			}
		}

		private DataMember GetData(IPlot plot, IChart chart)
		{
			// Called first so the point collection read below is populated for this plot and
			// chart.
			ChartDataBuilder.BuildFromPlot(plot, chart);
			if (plot.Definition.IsXYType() && plot.DataPointCollection is DataPointCollection2 xyPoints)
			{
				return GetData(plot, xyPoints.SeriesMembers, () => GetXYDataCollection(plot, xyPoints));
			}

			if (plot.DataPointCollection is PlotDataPointGrid points)
			{
				return GetData(plot, points.SeriesMembers, () => GetDataCollection(plot, points));
			}

			return null;
		}

		/// <summary>
		/// Rows are built eagerly through innerRows; they are attached only when at least one
		/// grouping member exists, using the first member's collection name, otherwise the object
		/// carries just the optional Name field.
		/// </summary>
		private DataMember GetData(IPlot plot, IReadOnlyList<PlotMember> collections, Func<IEnumerable<DataMember>> innerRows)
		{
			List<DataMember> rows = innerRows().ToList();
			List<DataMember> members = new List<DataMember>();
			if (!string.IsNullOrEmpty(plot.Name))
			{
				members.Add(DataMember.Field("Name", plot.Name));
			}

			if (collections.Count > 0)
			{
				members.Add(DataMember.Collection(collections[0].DataCollectionName, rows));
			}

			return DataMember.Object(plot.DataElementName, members);
		}
		/// <summary>
		/// Builds one point object, or null when the grid has no point at these indices; legend
		/// values are read from each legend's own collection at the same series and category
		/// indices.
		/// </summary>
		private DataMember GetData(int seriesIndex, int categoryIndex, IPointCollection<IPlotDataPoint> points, IPlot plot)
		{
			var point = points[seriesIndex, categoryIndex];
			if (point == null)
			{
				return null;
			}

			var additionalFields = new LegendValues
			{
				Color = plot.ColorLegend?.PointCollection?[seriesIndex, categoryIndex].Value,
				Size = plot.SizeLegend?.PointCollection?[seriesIndex, categoryIndex].Value,
				Shape = plot.ShapeLegend?.PointCollection?[seriesIndex, categoryIndex].Value,
			};
			return DataMember.Object(point.DataElementName, GetData(point, additionalFields));
		}

		/// <summary>
		/// Walks every series and category slot, dropping empty and NoOutput points, and wraps each
		/// point in an object named by its series label.
		/// </summary>
		private IEnumerable<DataMember> GetXYDataCollection(IPlot plot, DataPointCollection2 points)
		{
			for (int seriesIndex = 0; seriesIndex < plot.SeriesCount; seriesIndex++)
			{
				for (int valueIndex = 0; valueIndex < plot.CategoriesCount; valueIndex++)
				{
					DataMember member = GetData(seriesIndex, valueIndex, points, plot);
					if (member == null)
					{
						continue;
					}
					var point = points[seriesIndex, valueIndex];
					if (point.DataElementOutput == DataElementOutput.NoOutput)
					{
						continue;
					}

					// The label may be empty, in which case the wrapper object is also named by an
					// empty string.
					var seriesName = GetGroupingNames(point.SeriesGroupInfo);

					List<DataMember> members = new List<DataMember>();
					if (!string.IsNullOrEmpty(seriesName))
					{
						members.Add(DataMember.Field("Label", seriesName));
					}
					members.Add(member);
					yield return DataMember.Object(seriesName, members);
				}
			}
		}

		/// <summary>
		/// Collects grouping values from the innermost group outward through Parent.
		/// </summary>
		private string GetGroupingNames(GroupInfo seriesGroupInfo)
		{
			var groupNames = new List<object>();
			while (seriesGroupInfo != null)
			{
				groupNames.Add(seriesGroupInfo.InternalGroupingValues);
				seriesGroupInfo = seriesGroupInfo.Parent;
			}

			// Two levels, inner B under outer A, give "B - A"; one level gives that value as text;
			// none gives an empty string.
			object names = groupNames.Count > 1 ? string.Join(" - ", groupNames) : groupNames.Count == 1 ? groupNames[0] : null;
			return names == null ? string.Empty : names.ToString();
		}

		/// <summary>
		/// Series with children produce a nested plot object whose rows come from a fresh call to
		/// this method with the same plot and grid.
		/// </summary>
		private IEnumerable<DataMember> GetDataCollection(IPlot plot, PlotDataPointGrid points)
		{
			for (int seriesIndex = 0; seriesIndex < plot.SeriesCount; seriesIndex++)
			{
				PlotMember series = points.SeriesMembers[seriesIndex];
				if (series.DataElementOutput == DataElementOutput.NoOutput)
				{
					continue;
				}
				if (series.Children?.Count > 0)
				{
					yield return GetData(plot, series.Children, () => GetDataCollection(plot, points));
				}
				else
				{
					// Multiple grouping values are joined with ";", for example "East;North".
					var seriesName = series.GroupingValues == null ? string.Empty : string.Join(";", series.GroupingValues);
					for (int categoryIndex = 0; categoryIndex < plot.CategoriesCount; categoryIndex++)
					{
						PlotMember category = points.CategoryMembers[categoryIndex];
						if (category.DataElementOutput == DataElementOutput.NoOutput)
						{
							continue;
						}
						if (category.Children?.Count > 0)
						{
							yield return GetData(plot, category.Children, () => GetDataCollection(plot, points));
						}
						else
						{
							var member = GetData(seriesIndex, categoryIndex, points, plot);
							if (member == null)
							{
								continue;
							}
							var catValue = category.GroupingValues == null ? string.Empty : string.Join(";", category.GroupingValues);
							// A static child member with no label adds nothing to name, so its
							// point is yielded bare instead of inside a Row.
							if (((series.IsStatic && series.Parent != null) && string.IsNullOrEmpty(seriesName)) ||
							((category.IsStatic && category.Parent != null) && string.IsNullOrEmpty(catValue)))
							{
								yield return member;
							}
							else
							{
								// With both labels present, series goes to Label0 and category to
								// Label1, e.g. "East" and "Q1"; with only one present it is named
								// Label.
								List<DataMember> members = new List<DataMember>();
								if (!string.IsNullOrEmpty(seriesName))
								{
									members.Add(DataMember.Field(string.IsNullOrEmpty(catValue) ? "Label" : "Label0", seriesName));
								}
								if (!string.IsNullOrEmpty(catValue))
								{
									members.Add(DataMember.Field(string.IsNullOrEmpty(seriesName) ? "Label" : "Label1", catValue));
								}
								members.Add(member);
								yield return DataMember.Object("Row", members);
							}

						}
					}
				}
			}
		}

		/// <summary>
		/// Indices stay positional even when null values are skipped, so values [5, null, 7] give
		/// Value0 and Value2.
		/// </summary>
		private string GetValueName(IPlotDataPoint point, int index)
		{
			return point.DataValues.Length == 1 ? $"Value" : $"Value{index}";
		}

		private IEnumerable<DataMember> GetData(IPlotDataPoint point, LegendValues additionalFields)
		{
			if (point.DataElementOutput == DataElementOutput.NoOutput)
			{
				yield break;
			}

			for (int index = 0; index < point.DataValues.Length; index++)
			{
				if (point.DataValues[index] == null)
				{
					continue;
				}

				yield return DataMember.Field(GetValueName(point, index), point.DataValues[index]);
			}

			// Legend fields are named from the LegendType enum names and appended after the data
			// values.
			if (additionalFields?.Color != null)
			{
				yield return DataMember.Field(LegendType.Color.ToString(), additionalFields.Color);
			}

			if (additionalFields?.Size != null)
			{
				yield return DataMember.Field(LegendType.Size.ToString(), additionalFields.Size);
			}

			if (additionalFields?.Shape != null)
			{
				yield return DataMember.Field(LegendType.Shape.ToString(), additionalFields.Shape);
			}
		}

		/// <summary>
		/// Shared instance; the class holds no instance fields, so one object serves every call.
		/// </summary>
		public static IRenderer Instance = new ChartDataProvider();
		/// <summary>
		/// Carries the legend values found for one point; a null entry means no such legend value
		/// and no field is written.
		/// </summary>
		private class LegendValues
		{
			private object color;
			private object size;
			private object shape;

			public object Color { get => color; set => color = value; }

			public object Size { get => size; set => size = value; }

			public object Shape { get => shape; set => shape = value; }
		}
	}
}
