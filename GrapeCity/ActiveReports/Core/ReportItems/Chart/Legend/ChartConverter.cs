/*
 * Turns a classic page-report chart model into the Definition chart model. Convert copies the
 * report-item properties, then walks the chart's series. Each series either joins an earlier Plot
 * that has the same plot type and value axis, or gets a new Plot. A list of (plot name, value axis
 * name) pairs, added to only when a plot is created, is handed from that loop to InitPlotArea,
 * which uses it to bind plots to axes. Bar widths are set only after every plot exists. Legend
 * settings are copied onto each plot's color, shape and size series last.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using GrapeCity.ActiveReports.Rdl.Tools;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using Rm = GrapeCity.ActiveReports.PageReportModel;
	using Expression = GrapeCity.Enterprise.Data.Expressions.ExpressionInfo;
	using Axis = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Axis;
	using AxisMode = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.AxisMode;
	using AxisPosition = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.AxisPosition;
	using AxisType = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.AxisType;
	using CategoryGrouping = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.CategoryGrouping;
	using Chart = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Chart;
	using ChartPalette = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.ChartPalette;
	using ClippingMode = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.ClippingMode;
	using DataLabel = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.DataLabel;
	using DataSeries = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.DataSeries;
	using DataValue = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.DataValue;
	using HeaderFooter = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.HeaderFooter;
	using Line = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Line;
	using LineAspect = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.LineAspect;
	using LegendMode = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.LegendMode;
	using LegendSeries = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.LegendSeries;
	using Orientation = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Orientation;
	using Plot = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Plot;
	using PlotArea = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.PlotArea;
	using PlotConfig = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.PlotConfig;
	using PlotType = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.PlotType;
	using Position = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Position;
	using SeriesArrangement = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Arrangement;
	using SeriesGrouping = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.SeriesGrouping;
	using ShowNulls = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.ShowNulls;
	using TickMark = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.TickMark;
	using ValueScaleType = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.ValueScaleType;

	/// <summary>
	/// Stateless: every member is static and works only on its arguments and the objects it builds.
	/// </summary>
	internal class ChartConverter
	{
		/// <summary>
		/// Divisor that turns a marker size in twips into the integer Marker.Size in CreateSeries;
		/// integer division truncates, so 150 twips gives 10 and 40 twips gives 2.
		/// </summary>
		private const int SizeConversionFactore = 15;

		/// <summary>
		/// Returns null for a null chart. Otherwise the result always holds at least one Plot,
		/// because an empty ChartData still produces a bare Plot0.
		/// </summary>
		public static Chart Convert(Rm.Chart classicChart)
		{
			if (classicChart == null)
			{
				return null;
			}
			Chart chart = CreateChart(classicChart);
			// Pairs of (plot name, value axis name), one per created plot in creation order. Its
			// Count also numbers new plots, so names run Plot0, Plot1, … with no gaps even when
			// series merge.
			List<Tuple<string, string>> list = new List<Tuple<string, string>>();
			// True for a non-Stock chart when any series grouping has group expressions, or when a
			// pyramid/funnel has a category grouping with group expressions. CanMergeFields then
			// refuses merging, so each series gets its own plot.
			bool useSingleDataSeries = classicChart.Type != Rm.ChartType.Stock && (classicChart.SeriesGroupings.Any((Rm.SeriesGrouping g) => g.DynamicSeries?.Grouping?.GroupExpressions?.Any() == true) || (ChartSubtypeRules.IsPyramidOrFunnel(classicChart) && classicChart.CategoryGroupings.Any((Rm.CategoryGrouping g) => g.DynamicCategories?.Grouping?.GroupExpressions?.Any() == true)));
			// With no series, one plot is made with no config and no data series. It is not
			// recorded in the pair list, so InitPlotArea binds it to no axis.
			if (classicChart.ChartData.Count == 0)
			{
				Plot plot = CreatePlot(classicChart, null, list.Count);
				chart.Plots.Add(plot);
			}
			else
			{
				foreach (Rm.ChartSeries chartSeries in classicChart.ChartData)
				{
					Plot plot2 = null;
					// Merging is tried only for the cases CanMergeFields accepts. FindPreviousPlot
					// may still find nothing, and then plot2 stays null and the next block creates
					// a plot.
					if (CanMergeFields(classicChart, chartSeries.Subtype, classicChart.ChartData.Count, useSingleDataSeries))
					{
						plot2 = FindPreviousPlot(classicChart, chart.Plots, list, chartSeries);
						// The null-conditional adds the series only when a matching plot was
						// found.
						plot2?.DataSeries.Add(CreateSeries(classicChart, chartSeries));
					}
					if (plot2 == null)
					{
						plot2 = CreatePlot(classicChart, chartSeries, list.Count);
						chart.Plots.Add(plot2);
						// Only new plots are recorded. A merged series needs no entry, because its
						// match already required the same value axis name.
						list.Add(Tuple.Create(plot2.Name, chartSeries.ValueAxisName));
					}
				}
			}
			// Must run after the loop, because it iterates chart.Plots and a plot created later
			// would miss its width settings.
			ApplySizesAccordingToType(chart, classicChart);
			// Axis-to-plot binding depends on the complete pair list built above.
			chart.PlotArea = InitPlotArea(classicChart, list);
			foreach (Plot plot3 in chart.Plots)
			{
				// The same legend layout, position, visibility and styles go to all three legend
				// series of every plot.
				InitLegend(plot3.ColorSeries, classicChart.Legend);
				InitLegend(plot3.ShapeSeries, classicChart.Legend);
				InitLegend(plot3.SizeSeries, classicChart.Legend);
			}
			return chart;
		}

		/// <summary>
		/// Copies the shared report-item properties one to one. Style is cloned rather than
		/// assigned, so later edits to the result's style do not go through the source style
		/// object.
		/// </summary>
		private static Chart CreateChart(Rm.Chart reportItem)
		{
			Chart result = new Chart
			{
				Action = reportItem.Action,
				AccessibleDescription = reportItem.AccessibleDescription,
				Bookmark = reportItem.Bookmark,
				Custom = reportItem.Custom,
				DataElementName = reportItem.DataElementName,
				DataElementOutput = reportItem.DataElementOutput,
				DataSetName = reportItem.DataSetName,
				FixedHeight = reportItem.FixedHeight,
				FixedWidth = reportItem.FixedWidth,
				Height = reportItem.Height,
				KeepTogether = reportItem.KeepTogether,
				Label = reportItem.Label,
				LayerName = reportItem.LayerName,
				Left = reportItem.Left,
				LinkToChild = reportItem.LinkToChild,
				Name = reportItem.Name,
				NewPage = reportItem.NewPage,
				NewSection = reportItem.NewSection,
				NoRows = reportItem.NoRows,
				OverflowName = reportItem.OverflowName,
				PageBreakAtEnd = reportItem.PageBreakAtEnd,
				PageBreakAtStart = reportItem.PageBreakAtStart,
				PageName = reportItem.PageName,
				Style = reportItem.Style.Clone(),
				ToolTip = reportItem.ToolTip,
				Top = reportItem.Top,
				Visibility = reportItem.Visibility,
				Width = reportItem.Width,
				ZIndex = reportItem.ZIndex
			};
			// Custom palette colors are copied only for a Custom palette; any other palette value
			// leaves the new chart's palette untouched.
			if (reportItem.Palette == Rm.ChartPalette.Custom)
			{
				result.Palette = ChartPalette.Custom;
				result.CustomPalette.AddRange(reportItem.ChartCustomPaletteColors);
			}
			result.DataSetParameters.AddRange(reportItem.DataSetParameters);
			result.Filters.AddRange(reportItem.Filters);
			// InitHeder fills in the chart's existing Header and returns that same object, so this
			// assignment keeps the instance.
			result.Header = InitHeder(result, reportItem);
			return result;
		}

		/// <summary>
		/// Resolves the plot type exactly as CreatePlot does: the series' own type and subtype when
		/// the chart has a valid subtype, else the chart type with Plain. It returns the first plot
		/// of that type whose name is paired with this series' value axis. Example: two stacked
		/// column series on axis "Primary" give Column/Stacked for both, so the second finds Plot0.
		/// </summary>
		private static Plot FindPreviousPlot(Rm.Chart classicChart, IEnumerable<Plot> plots, List<Tuple<string, string>> plotsToValueAxisMapping, Rm.ChartSeries field)
		{
			Rm.ChartType chartType = ChartSubtypeRules.HasValidSubtype(classicChart) ? field.Type : classicChart.Type;
			Rm.ChartSubtype subtype = ChartSubtypeRules.HasValidSubtype(classicChart) ? field.Subtype : Rm.ChartSubtype.Plain;
			PlotType dvChartType = ChartTypeMappings.GetPlotType(chartType, subtype);
			return plots.FirstOrDefault((Plot p) => p.Type == dvChartType && plotsToValueAxisMapping.Any((Tuple<string, string> x) => x.Item1 == p.Name && x.Item2 == field.ValueAxisName));
		}

		/// <summary>
		/// &amp;&amp; binds tighter than ||, so the test reads: (pyramid/funnel, or Bar/Column
		/// chart with a Stacked or PercentStacked subtype) and at least two series. Example:
		/// Column, Stacked, three series, no dynamic grouping gives true. Column Plain, or any
		/// single-series chart, gives false.
		/// </summary>
		private static bool CanMergeFields(Rm.Chart classicChart, Rm.ChartSubtype subtype, int seriesCount, bool useSingleDataSeries)
		{
			if ((ChartSubtypeRules.IsPyramidOrFunnel(classicChart) || (classicChart.Type == Rm.ChartType.Bar || classicChart.Type == Rm.ChartType.Column) && (subtype == Rm.ChartSubtype.Stacked || subtype == Rm.ChartSubtype.PercentStacked)) && seriesCount >= 2)
			{
				return !useSingleDataSeries;
			}
			return false;
		}

		/// <summary>
		/// Sets caption, horizontal alignment (looked up from the title position) and text style on
		/// the header the chart already owns.
		/// </summary>
		private static HeaderFooter InitHeder(Chart chart, Rm.Chart chartItem)
		{
			HeaderFooter header = chart.Header;
			header.Title = chartItem.Title.Caption;
			header.HAlign = ChartTypeMappings.TitlePositionToPadding[chartItem.Title.Position];
			ChartUtilities.CopyTextStyle(header.Style, chartItem.Title.Style);
			return header;
		}

		/// <summary>
		/// The switch keys on the chart's type, not on each plot's type, so every plot gets the
		/// same treatment.
		/// </summary>
		private static void ApplySizesAccordingToType(Chart chart, Rm.Chart classicChart)
		{
			foreach (Plot plot in chart.Plots)
			{
				switch (classicChart.Type)
				{
				case Rm.ChartType.Pie:
				case Rm.ChartType.Doughnut:
					// Pie and Doughnut leave the switch with break and reach the Width = 1.0 line
					// below. Every other case ends in continue and skips it.
					break;
				case Rm.ChartType.Pyramid:
					// Pyramid: 0.9 wide at the bottom and 0 at the top, so the shape narrows to a
					// point.
					plot.Config.Bar.BottomWidth = 0.9;
					plot.Config.Bar.NeckHeight = 0.0;
					plot.Config.Bar.Overlap = 0.0;
					plot.Config.Bar.TopWidth = 0.0;
					plot.Config.Bar.Width = 0.0;
					continue;
				case Rm.ChartType.Funnel:
					// Funnel: 0.9 wide at the top and 0.3 at the bottom.
					plot.Config.Bar.BottomWidth = 0.3;
					plot.Config.Bar.NeckHeight = 0.0;
					plot.Config.Bar.Overlap = 0.0;
					plot.Config.Bar.TopWidth = 0.9;
					plot.Config.Bar.Width = 0.9;
					continue;
				default:
					// PointWidth is a percentage turned into a fraction capped at 1. For example,
					// 80 gives 0.8 and 150 gives 1.0. A missing or non-positive value leaves the
					// widths as they were.
					if (classicChart.PointWidth.HasValue && classicChart.PointWidth.Value > 0)
					{
						double num = Math.Min(classicChart.PointWidth.Value / 100.0, 1.0);
						plot.Config.Bar.Width = num;
						plot.Config.Bar.BottomWidth = num;
					}
					continue;
				}
				plot.Config.Bar.Width = 1.0;
			}
		}

		/// <summary>
		/// plotNumber only shapes the name. A null field yields a plot with just name and type: no
		/// config, no data series and no bubble sizing.
		/// </summary>
		private static Plot CreatePlot(Rm.Chart classicChart, Rm.ChartSeries field, int plotNumber)
		{
			Rm.ChartType chartType = classicChart.Type;
			Rm.ChartSubtype subtype = Rm.ChartSubtype.Plain;
			if (field != null)
			{
				chartType = (ChartSubtypeRules.HasValidSubtype(classicChart) ? field.Type : classicChart.Type);
				subtype = (ChartSubtypeRules.HasValidSubtype(classicChart) ? field.Subtype : Rm.ChartSubtype.Plain);
			}
			PlotType plotType = ChartTypeMappings.GetPlotType(chartType, subtype);
			Plot plot = new Plot
			{
				Name = $"Plot{plotNumber}",
				Type = plotType
			};
			if (field != null)
			{
				plot.Config = CreateConfig(classicChart, field);
				plot.DataSeries.Add(CreateSeries(classicChart, field));
			}
			// Category groupings are copied for every plot type except Pie, Line and Area.
			if (IsCategoryGroupingAllowed(plot.Type) && classicChart.CategoryGroupings.Count > 0)
			{
				foreach (Rm.CategoryGrouping categoryGrouping in classicChart.CategoryGroupings)
				{
					CategoryGrouping item = new CategoryGrouping
					{
						Grouping = categoryGrouping.DynamicCategories.Grouping
					};
					Expression firstExpression = item.Grouping.GroupExpressions?.FirstOrDefault();
					// An existing grouping name is kept. Otherwise the display text of the first
					// group expression is used, and failing that a name built from the plot and
					// the current count. The first grouping of Plot0 becomes
					// Plot0_CategotyGrouping0.
					item.Grouping.Name = (string.IsNullOrEmpty(item.Grouping.Name) ? ((firstExpression is null ? null : DvOptionBuilder.GetDisplayText(firstExpression, true)) ?? $"{plot.Name}_CategotyGrouping{plot.CategoryGroupings.Count}") : item.Grouping.Name);
					item.Grouping.Label = ChartUtilities.CheckShortenedText((Expression)categoryGrouping.DynamicCategories.Grouping.Label.ToString());
					item.Sorting.AddRange(categoryGrouping.DynamicCategories.Sorting);
					item.StaticGroups.AddRange(categoryGrouping.StaticCategories);
					item.Label = ChartUtilities.CheckShortenedText((Expression)categoryGrouping.DynamicCategories.Label.ToString());
					plot.CategoryGroupings.Add(item);
				}
			}
			if (IsSeriesGroupingAllowed(plot.Type) && classicChart.SeriesGroupings.Count > 0)
			{
				// For pyramid/funnel, all series and category group expressions are merged, series
				// first, into one series grouping. Their sortings are concatenated in the same
				// order.
				if (ChartSubtypeRules.IsPyramidOrFunnel(classicChart))
				{
					ICollection<Expression> collection = new Collection<Expression>().AddRange(classicChart.SeriesGroupings.SelectMany((Rm.SeriesGrouping p) => p.DynamicSeries.Grouping.GroupExpressions).Concat(classicChart.CategoryGroupings.SelectMany((Rm.CategoryGrouping p) => p.DynamicCategories.Grouping.GroupExpressions)));
					IEnumerable<Rm.SortBy> sorting = classicChart.SeriesGroupings.SelectMany((Rm.SeriesGrouping p) => p.DynamicSeries.Sorting).Concat(classicChart.CategoryGroupings.SelectMany((Rm.CategoryGrouping p) => p.DynamicCategories.Sorting));
					// Label and static groups come from the first series grouping that has
					// expressions. If there is none, the null-conditionals pass null on.
					Rm.SeriesGrouping seriesGrouping = classicChart.SeriesGroupings.FirstOrDefault((Rm.SeriesGrouping p) => p.DynamicSeries?.Grouping?.GroupExpressions?.Count > 0);
					// The merged grouping is added only when at least one expression was gathered.
					if (collection.Count > 0)
					{
						SeriesGrouping seriesGrouping2 = new SeriesGrouping();
						seriesGrouping2.Grouping.GroupExpressions.AddRange(collection);
						Rm.Grouping grouping = seriesGrouping2.Grouping;
						Expression firstExpression = seriesGrouping2.Grouping.GroupExpressions?.FirstOrDefault();
						// The merged grouping is always new, so no earlier name is checked. The
						// fallback index is always 0, giving names such as Plot0_SeriesGrouping0.
						grouping.Name = ((firstExpression is null ? null : DvOptionBuilder.GetDisplayText(firstExpression, true)) ?? (plot.Name + "_SeriesGrouping0"));
						seriesGrouping2.Grouping.Label = ChartUtilities.CheckShortenedText((Expression)seriesGrouping?.DynamicSeries.Grouping.Label?.ToString());
						seriesGrouping2.Sorting.AddRange(sorting);
						seriesGrouping2.StaticGroups.AddRange(seriesGrouping?.StaticSeries);
						plot.SeriesGroupings.Add(seriesGrouping2);
					}
				}
				else
				{
					// Series groupings without group expressions are skipped. Naming follows the
					// category rule, with the index taken from the groupings added so far.
					foreach (Rm.SeriesGrouping item in classicChart.SeriesGroupings.Where((Rm.SeriesGrouping g) => g.DynamicSeries?.Grouping?.GroupExpressions?.Count > 0))
					{
						SeriesGrouping seriesGrouping3 = new SeriesGrouping
						{
							Grouping = item.DynamicSeries.Grouping
						};
						Expression firstExpression = seriesGrouping3.Grouping.GroupExpressions?.FirstOrDefault();
						seriesGrouping3.Grouping.Name = (string.IsNullOrEmpty(seriesGrouping3.Grouping.Name) ? ((firstExpression is null ? null : DvOptionBuilder.GetDisplayText(firstExpression, true)) ?? $"{plot.Name}_SeriesGrouping{plot.SeriesGroupings.Count}") : seriesGrouping3.Grouping.Name);
						seriesGrouping3.Grouping.Label = ChartUtilities.CheckShortenedText((Expression)item.DynamicSeries.Grouping.Label.ToString());
						seriesGrouping3.Sorting.AddRange(item.DynamicSeries.Sorting);
						seriesGrouping3.StaticGroups.AddRange(item.StaticSeries);
						plot.SeriesGroupings.Add(seriesGrouping3);
					}
				}
			}
			// Color legends follow series groups when the first plot series grouping has
			// expressions, and data values otherwise. BoxWhisker, Range and Polar keep the default
			// mode.
			if (IsColorSeriesAllowed(plot.Type))
			{
				if (plot.SeriesGroupings.Any() && plot.SeriesGroupings[0].Grouping.GroupExpressions.Any())
				{
					plot.ColorSeries.Mode = LegendMode.SeriesGroups;
				}
				else
				{
					plot.ColorSeries.Mode = LegendMode.DataValues;
				}
			}
			// Bubble sizing reads the first data point of the series, so such a series needs at
			// least one point.
			if (classicChart.Type == Rm.ChartType.Bubble && field != null)
			{
				// A third value that is an expression drives sizes through a custom field.
				// Otherwise sizes follow series groups when present, or are turned off.
				if (field.DataPoints[0].DataValues.Count > 2 && field.DataPoints[0].DataValues[2].Value.IsExpression)
				{
					plot.SizeSeries.Field = field.DataPoints[0].DataValues[2].Value;
					plot.SizeSeries.Mode = LegendMode.Custom;
				}
				else if (plot.SeriesGroupings.Any() && plot.SeriesGroupings[0].Grouping.GroupExpressions.Any())
				{
					plot.SizeSeries.Mode = LegendMode.SeriesGroups;
				}
				else
				{
					plot.SizeSeries.Mode = LegendMode.None;
				}
			}
			return plot;
		}

		/// <summary>
		/// Type and subtype are resolved per series when the chart has a valid subtype. Offset,
		/// inner radius, axis mode and axis swap use chart-level type and subtype only.
		/// </summary>
		private static PlotConfig CreateConfig(Rm.Chart classicChart, Rm.ChartSeries field)
		{
			Rm.ChartType chartType = ChartSubtypeRules.HasValidSubtype(classicChart) ? field.Type : classicChart.Type;
			Rm.ChartSubtype subtype = ChartSubtypeRules.HasValidSubtype(classicChart) ? field.Subtype : Rm.ChartSubtype.Plain;
			// Spline only for Smooth or SmoothLine on a Line type; a smooth subtype on another
			// type keeps the default aspect.
			bool flag = (subtype == Rm.ChartSubtype.Smooth || subtype == Rm.ChartSubtype.SmoothLine) && chartType == Rm.ChartType.Line;
			PlotConfig result = new PlotConfig
			{
				SeriesArrangement = ((subtype == Rm.ChartSubtype.Stacked || subtype == Rm.ChartSubtype.PercentStacked) ? SeriesArrangement.Stack : SeriesArrangement.None),
				LineAspect = (flag ? LineAspect.Spline : LineAspect.Default),
				ClippingMode = ClippingMode.Clip,
				Offset = ((classicChart.Subtype == Rm.ChartSubtype.Exploded) ? 0.2 : 0.0),
				InnerRadius = ((classicChart.Type == Rm.ChartType.Doughnut) ? 0.5 : 0.0),
				AxisMode = (ChartSubtypeRules.IsPie(classicChart) ? AxisMode.Radial : AxisMode.Cartesian),
				ShowNulls = ShowNulls.Gaps,
				StartAngle = 0,
				SwapAxes = ChartSubtypeRules.IsBarOrGantt(classicChart),
				Sweep = 360,
				BarLines = classicChart.PlotArea.SeriesLineStyle.BorderStyle.Default != (Expression)"Inherit" && classicChart.PlotArea.SeriesLineStyle.BorderStyle.Default != (Expression)"None",
				BarLineStyle = new Line
				{
					Color = ((classicChart.PlotArea.SeriesLineStyle.BorderColor.Default == (Expression)"Inherit") ? Expression.FromString("Black") : classicChart.PlotArea.SeriesLineStyle.BorderColor.Default),
					Style = ((classicChart.PlotArea.SeriesLineStyle.BorderStyle.Default == (Expression)"Inherit") ? Expression.FromString("None") : classicChart.PlotArea.SeriesLineStyle.BorderStyle.Default),
					Width = ((classicChart.PlotArea.SeriesLineStyle.BorderWidth.Default == (Expression)"Inherit") ? Expression.FromString("1pt") : classicChart.PlotArea.SeriesLineStyle.BorderWidth.Default)
				}
			};
			// Bar without stacking, Pie, Doughnut, Funnel and Pyramid are forced to Stack, so a
			// Bar plot never ends up with arrangement None.
			if ((chartType == Rm.ChartType.Bar && result.SeriesArrangement == SeriesArrangement.None) || chartType == Rm.ChartType.Pie || chartType == Rm.ChartType.Doughnut || chartType == Rm.ChartType.Funnel || chartType == Rm.ChartType.Pyramid)
			{
				result.SeriesArrangement = SeriesArrangement.Stack;
			}
			return result;
		}

		/// <summary>
		/// Everything is read from the first data point. A series with no points keeps only the
		/// default name "Series0".
		/// </summary>
		private static DataSeries CreateSeries(Rm.Chart classicChart, Rm.ChartSeries field)
		{
			Rm.ChartType chartType = ChartSubtypeRules.HasValidSubtype(classicChart) ? field.Type : classicChart.Type;
			DataSeries result = new DataSeries
			{
				Name = "Series0"
			};
			if (field.DataPoints.Count > 0)
			{
				result.Action = field.DataPoints[0].Action;
				result.DataElementName = field.DataPoints[0].DataElementName;
				result.DataElementOutput = field.DataPoints[0].DataElementOutput;
				result.Style = field.DataPoints[0].Style.Clone();
				// A fresh Style's border serves as the "not set" reference for the comparison
				// below.
				Rm.Border border = new Rm.Style().Border;
				// Line and Stock series with no set border style, or style None, get Solid so the
				// line is drawn. An inherited color is blanked first.
				if ((chartType == Rm.ChartType.Line || chartType == Rm.ChartType.Stock) && (result.Style.Border.Style == (Expression)"None" || result.Style.Border.Style == border.Style))
				{
					if (Rm.StyleExpressionExtensions.IsInheritedValue(result.Style.BorderColor.Default))
					{
						result.Style.BorderColor.Default = (Expression)string.Empty;
					}
					result.Style.BorderStyle.Default = (Expression)"Solid";
				}
				Rm.DataPoint dataPoint = field.DataPoints[0];
				// The number and order of values depend on the type. Scatter, Bubble and Gantt
				// take the first two values, and other non-Stock types take only the first.
				switch (chartType)
				{
				case Rm.ChartType.Scatter:
				case Rm.ChartType.Bubble:
				case Rm.ChartType.Gantt:
					result.Values.Add(new DataValue
					{
						Caption = dataPoint.DataValues[0].Name,
						Value = dataPoint.DataValues[0].Value
					});
					result.Values.Add(new DataValue
					{
						Caption = dataPoint.DataValues[1].Name,
						Value = dataPoint.DataValues[1].Value
					});
					break;
				case Rm.ChartType.Stock:
					// OHLC and Candlestick swap the first two values, then append the third and
					// fourth when present. Source values [a, b, c, d] become b, a, c, d. Other
					// Stock subtypes keep source order, up to three values.
					if (field.Subtype == Rm.ChartSubtype.OpenHighLowClose || field.Subtype == Rm.ChartSubtype.Candlestick)
					{
						result.Values.Add(new DataValue
						{
							Caption = dataPoint.DataValues[1].Name,
							Value = dataPoint.DataValues[1].Value
						});
						result.Values.Add(new DataValue
						{
							Caption = dataPoint.DataValues[0].Name,
							Value = dataPoint.DataValues[0].Value
						});
						if (dataPoint.DataValues.Count > 2)
						{
							result.Values.Add(new DataValue
							{
								Caption = dataPoint.DataValues[2].Name,
								Value = dataPoint.DataValues[2].Value
							});
						}
						if (dataPoint.DataValues.Count > 3)
						{
							result.Values.Add(new DataValue
							{
								Caption = dataPoint.DataValues[3].Name,
								Value = dataPoint.DataValues[3].Value
							});
						}
					}
					else
					{
						result.Values.Add(new DataValue
						{
							Caption = dataPoint.DataValues[0].Name,
							Value = dataPoint.DataValues[0].Value
						});
						result.Values.Add(new DataValue
						{
							Caption = dataPoint.DataValues[1].Name,
							Value = dataPoint.DataValues[1].Value
						});
						if (dataPoint.DataValues.Count > 2)
						{
							result.Values.Add(new DataValue
							{
								Caption = dataPoint.DataValues[2].Name,
								Value = dataPoint.DataValues[2].Value
							});
						}
					}
					break;
				default:
					result.Values.Add(new DataValue
					{
						Caption = dataPoint.DataValues[0].Name,
						Value = dataPoint.DataValues[0].Value
					});
					break;
				}
				if (field.DataPoints[0].DataLabel != null && field.DataPoints[0].DataLabel.Visible)
				{
					result.Label.ConnectingLineStyle = new Line
					{
						Style = ((chartType == Rm.ChartType.Pie || chartType == Rm.ChartType.Doughnut) ? Expression.FromString("None") : Expression.FromString("Solid")),
						Width = Expression.FromString("1pt"),
						Color = Expression.FromString("Black")
					};
					result.Label.TextPosition = ChartTypeMappings.ClassicLabelPositionToDvLabelPosition[field.DataPoints[0].DataLabel.Position];
					DataLabel label = result.Label;
					Expression value;
					// An empty label value falls back to the first value's expression, or to an
					// empty string when no values were added.
					if (!field.DataPoints[0].DataLabel.Value.IsEmptyString)
					{
						value = field.DataPoints[0].DataLabel.Value;
					}
					else
					{
						value = (result.Values.FirstOrDefault()?.Value ?? Expression.EmptyString);
					}
					label.Value = value;
					ChartUtilities.CopyTextStyle(result.Label.Style, field.DataPoints[0].DataLabel.Style);
				}
				if (field.DataPoints[0].Marker != null)
				{
					result.Marker.Shape = ChartTypeMappings.MarkerTypeToDVSymbolType[field.DataPoints[0].Marker.Type];
					// Size starts at 0 and only the branches below raise it. Visibility is then
					// switched on only for a positive size.
					result.Marker.Size = 0;
					result.Marker.Style = field.DataPoints[0].Marker.Style.Clone();
					if (chartType == Rm.ChartType.Bubble)
					{
						// A bubble marker takes its size from a constant third value that parses
						// as a float, truncated, so "12.7" gives 12. Anything else gives 10.
						result.Marker.Size = ((dataPoint.DataValues.Count > 2 && dataPoint.DataValues[2].Value.IsConstant && float.TryParse((string)dataPoint.DataValues[2].Value, out var result2)) ? ((int)result2) : 10);
					}
					else if (!field.DataPoints[0].Marker.Size.IsUndefined && !field.DataPoints[0].Marker.Size.IsZero)
					{
						// An explicit marker size is converted from twips, for example 150 twips
						// gives 10.
						result.Marker.Size = (int)field.DataPoints[0].Marker.Size.ToTwips() / SizeConversionFactore;
					}
					else if (chartType == Rm.ChartType.Scatter || chartType == Rm.ChartType.Radar)
					{
						// Scatter and Radar fall back to 10 when no size is given; other types
						// stay at 0 and the marker remains hidden.
						result.Marker.Size = 10;
					}
					if (result.Marker.Size > 0)
					{
						result.Marker.Visible = true;
					}
				}
				// Only a non-empty tooltip replaces the default.
				if (field.DataPoints[0].ToolTip != Expression.EmptyString)
				{
					result.ToolTip.Value = field.DataPoints[0].ToolTip;
				}
				// With static series, a series is named after the static series at its own
				// position in ChartData. This expects at least as many static series as ChartData
				// entries.
				if (classicChart.SeriesGroupings.Count > 0 && classicChart.SeriesGroupings[0].StaticSeries.Count > 0)
				{
					result.Name = classicChart.SeriesGroupings[0].StaticSeries[classicChart.ChartData.IndexOf(field)].Label.Expression;
				}
			}
			return result;
		}

		/// <summary>
		/// Axes are added in a fixed order: the category axis as the primary X axis, bound to every
		/// recorded plot, then one Y axis for each value axis, in order.
		/// </summary>
		private static PlotArea InitPlotArea(Rm.Chart classicChart, List<Tuple<string, string>> plotToValueAxis)
		{
			PlotArea plotArea = new PlotArea();
			Axis axis = ConvertToDVAxis(classicChart, classicChart.CategoryAxis.Axis, isPrimary: true);
			axis.Plots.AddRange(plotToValueAxis.Select((Tuple<string, string> x) => x.Item1));
			plotArea.Axes.Add(axis);
			for (int i = 0; i < classicChart.ChartValueAxes.Count(); i++)
			{
				// A value axis is bound only to plots whose recorded value axis name equals its
				// own name. An axis that no series names gets no plots.
				IEnumerable<string> plots = from x in plotToValueAxis.FindAll((Tuple<string, string> a) => a.Item2 == classicChart.ChartValueAxes[i].Axis.Name)
					select x.Item1;
				Axis axis2 = ConvertToDVAxis(classicChart, classicChart.ChartValueAxes[i].Axis);
				axis2.Plots.AddRange(plots);
				plotArea.Axes.Add(axis2);
			}
			plotArea.Style = classicChart.PlotArea.Style.Clone();
			return plotArea;
		}

		private static Axis ConvertToDVAxis(Rm.Chart classicChart, Rm.Axis classicAxis, bool isPrimary = false)
		{
			// The subtype comes from the first series bound to this axis by name. If none is
			// bound, or the chart lacks a valid subtype, Plain is used.
			Rm.ChartSeries series = classicChart.ChartData.FirstOrDefault((Rm.ChartSeries s) => s.ValueAxisName == classicAxis.Name);
			Rm.ChartSubtype subtype = (ChartSubtypeRules.HasValidSubtype(classicChart) && !(series is null)) ? series.Subtype : Rm.ChartSubtype.Plain;
			Expression expression = FindFormatColumn(classicAxis.Style.Format);
			// A Y axis on a chart where HasSubtype holds and no format is set gets "p0".
			Expression expression2 = (ChartSubtypeRules.HasSubtype(classicChart, subtype) && !isPrimary && expression.IsEmptyString) ? Expression.FromString("p0") : expression;
			Axis axis = new Axis
			{
				Type = ((!isPrimary) ? AxisType.Y : AxisType.X),
				AxisLine = classicAxis.Visible,
				Format = expression2,
				Labels = classicAxis.Visible,
				LabelAngle = ((!int.TryParse((string)classicAxis.Style.Angle, out var result)) ? ChartTypeMappings.LabelTextOrientationToAngle[classicAxis.LabelsTextOrientation] : result),
				MajorGrid = classicAxis.MajorGridLines.ShowGridLines,
				MajorGridStyle = classicAxis.MajorGridLines.Style.Clone(),
				MajorTickSize = FindFormatColumn(classicAxis.MajorGridLines.Style.Border.Width),
				MajorTickStyle = classicAxis.MajorGridLines.Style.Clone(),
				MajorUnit = classicAxis.MajorInterval,
				MinorGrid = classicAxis.MinorGridLines.ShowGridLines,
				MinorGridStyle = classicAxis.MinorGridLines.Style.Clone(),
				MinorTickSize = FindFormatColumn(classicAxis.MinorGridLines.Style.Border.Width),
				MinorTickStyle = classicAxis.MinorGridLines.Style.Clone(),
				MinorUnit = classicAxis.MinorInterval
			};
			// Min and Max are copied only to Y axes; the X axis keeps its defaults.
			if (axis.Type == AxisType.Y)
			{
				axis.Max = classicAxis.Max;
				axis.Min = classicAxis.Min;
			}
			axis.Origin = classicAxis.CrossAt;
			axis.Reversed = classicAxis.Reverse;
			// Pyramid and funnel hide all axes. For the X axis, the first value axis's Reverse
			// decides the side, so the chart needs at least one value axis here.
			if (ChartSubtypeRules.IsPyramidOrFunnel(classicChart))
			{
				axis.Position = AxisPosition.None;
			}
			else if (isPrimary)
			{
				axis.Position = ToPosition(classicChart.ChartValueAxes[0].Axis.Reverse);
			}
			else
			{
				// Y axes are placed by the category axis's Reverse together with their own
				// location.
				axis.Position = ToPosition(classicChart.CategoryAxis.Axis.Reverse, classicAxis.Location);
			}
			axis.Title = classicAxis.Title.Caption;
			axis.TitleStyle = classicAxis.Title.Style.Clone();
			axis.LineStyle.Border = classicAxis.Style.Border;
			// Tick marks are matched by enum member name; a name with no counterpart leaves the
			// default.
			if (Enum.TryParse<TickMark>(classicAxis.MajorTickMarks.ToString(), out var result2))
			{
				axis.MajorTicks = result2;
			}
			if (Enum.TryParse<TickMark>(classicAxis.MinorTickMarks.ToString(), out var result3))
			{
				axis.MinorTicks = result3;
			}
			// Logarithmic wins. Ordinal applies only to a scalar X axis, and Percentage only to a
			// Y axis whose chart has a subtype for this axis.
			if (classicAxis.LogScale)
			{
				axis.Scale = ValueScaleType.Logarithmic;
			}
			else if (classicAxis.Scalar && isPrimary)
			{
				axis.Scale = ValueScaleType.Ordinal;
			}
			else if (!isPrimary && ChartSubtypeRules.HasSubtype(classicChart, subtype))
			{
				axis.Scale = ValueScaleType.Percentage;
			}
			ChartUtilities.CopyTextStyle(axis.LabelStyle, classicAxis.Style);
			return axis;
		}

		/// <summary>
		/// Normalises a style value for use as a format or tick size. Empty, "inherit" and
		/// "inherited" (any case) become an empty expression, and anything else passes through
		/// unchanged.
		/// </summary>
		private static Expression FindFormatColumn(Expression format)
		{
			if (string.IsNullOrEmpty((string)format) || string.Equals((string)format, "inherit", StringComparison.OrdinalIgnoreCase) || string.Equals((string)format, "inherited", StringComparison.OrdinalIgnoreCase))
			{
				return Expression.EmptyString;
			}
			return format;
		}

		/// <summary>
		/// Reversed value axis puts the category axis on the far side; otherwise near.
		/// </summary>
		private static AxisPosition ToPosition(bool reverse)
		{
			if (reverse)
			{
				return AxisPosition.Far;
			}
			return AxisPosition.Near;
		}

		/// <summary>
		/// Reverse and a non-zero location each flip the side, so two flips cancel: (false, 0)
		/// gives Near, (false, non-zero) gives Far, (true, 0) gives Far, (true, non-zero) gives
		/// Near.
		/// </summary>
		private static AxisPosition ToPosition(bool reverse, Rm.Axis.AxisLocation location)
		{
			if (reverse)
			{
				if (location != 0)
				{
					return AxisPosition.Near;
				}
				return AxisPosition.Far;
			}
			if (location != 0)
			{
				return AxisPosition.Far;
			}
			return AxisPosition.Near;
		}

		/// <summary>
		/// Text and title both take their text style from the legend's single style, and Hidden is
		/// the inverse of Visible.
		/// </summary>
		private static void InitLegend(LegendSeries plotLegend, Rm.Legend legend)
		{
			Orientation orientation = ChartTypeMappings.ClassicLegendLayoutToDvOrientation[legend.Layout];
			Position position = ChartTypeMappings.LegendPositionToDvPosition[legend.Position];
			plotLegend.Style = legend.Style.Clone();
			plotLegend.Orientation = orientation;
			plotLegend.Position = position;
			plotLegend.Hidden = !legend.Visible;
			ChartUtilities.CopyTextStyle(plotLegend.TextStyle, legend.Style);
			ChartUtilities.CopyTextStyle(plotLegend.TitleStyle, legend.Style);
		}

		/// <summary>
		/// CreatePlot skips category groupings for Pie, Line and Area plots.
		/// </summary>
		private static bool IsCategoryGroupingAllowed(PlotType type)
		{
			if (type == PlotType.Pie || type == PlotType.Line || type == PlotType.Area)
			{
				return false;
			}
			return true;
		}

		/// <summary>
		/// Same three types as IsColorSeriesAllowed. For BoxWhisker, Range and Polar, CreatePlot
		/// builds no series groupings at all.
		/// </summary>
		private static bool IsSeriesGroupingAllowed(PlotType type)
		{
			if (type == PlotType.BoxWhisker || type == PlotType.Range || type == PlotType.Polar)
			{
				return false;
			}
			return true;
		}

		/// <summary>
		/// Excluded types keep whatever color legend mode Plot sets by default.
		/// </summary>
		private static bool IsColorSeriesAllowed(PlotType type)
		{
			if (type == PlotType.BoxWhisker || type == PlotType.Range || type == PlotType.Polar)
			{
				return false;
			}
			return true;
		}
	}
}
