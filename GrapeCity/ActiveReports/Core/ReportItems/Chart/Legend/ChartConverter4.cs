#if FeatureImportDefinitions
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using GrapeCity.ActiveReports.Import.Models;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.Rdl.Tools;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

#pragma warning disable
	internal class ChartConverter4
	{
		public static Definition.Chart Convert(Import.Models.Chart nsChart)
		{
			try
			{
				Import.Models.Chart chart = nsChart;
				if (!CheckRDLChartSeriesTypesSupport(chart))
				{
					throw new Exception("Current RDL Chart cannot be converted to RDLX chart");
				}

				Definition.Chart dvChart = new Definition.Chart();
				ConvertPalette(dvChart, chart);
				ConvertCommonProperties(dvChart, chart);
				ConvertTitles(dvChart, chart);
				int plotCount = 0;
				if (chart.ChartData.ChartSeriesCollection.All(item => ChartTypeExtensions.GetInfo(item.Type, item.Subtype).IsOneFigure()))
				{
					var series = chart.ChartData.ChartSeriesCollection;
					var plot = ConvertPlot(chart, series, plotCount);
					if (plot != null)
					{
						dvChart.Plots.Add(plot);
					}
				}
				else
				{
					var seriesGroups = chart.ChartData.ChartSeriesCollection
						.Where(item => item.Subtype.Contains("Stacked")).GroupBy(item => item.Type);
					foreach (var seriesGroup in chart.ChartData.ChartSeriesCollection
						.Where(item => !item.Subtype.Contains("Stacked")).GroupBy(item => item.Type))
					{
						var plot = ConvertPlot(chart, seriesGroup, plotCount);
						dvChart.Plots.Add(plot);
						++plotCount;
					}

					foreach (var seriesGroup in seriesGroups)
					{
						var plot = ConvertPlot(chart, seriesGroup, plotCount);
						dvChart.Plots.Add(plot);
						++plotCount;
					}
				}

				dvChart.PlotArea = ConvertPlotArea(dvChart, chart);

				return dvChart;
			}
			catch
			{
				return null;
			}
		}

		private static bool CheckRDLChartSeriesTypesSupport(Import.Models.Chart chart)
		{
			bool isSupport = true;
			foreach (ChartSeries chartSeries in chart.ChartData.ChartSeriesCollection)
			{
				switch (chartSeries.Subtype)
				{
					case "Column":
					case "Plain":
					case "":
					case "Smooth":
						if (chartSeries.Type == "Range")
							isSupport = false;
						break;
					case "Sunburst":
					case "ErrorBar":
					case "TreeMap":
					case "Map":
						isSupport = false;
						break;
				}
			}

			return isSupport;
		}

		private static Plot ConvertPlot(Import.Models.Chart chart, IEnumerable<ChartSeries> charts, int plotCount)
		{
			Plot plot = null;
			foreach (var item in charts)
			{
				if (plot == null)
				{
					plot = ConvertPlot(chart, item, plotCount);
				}
				else if (item.DataPoints.Count > 0)
				{
					plot.DataSeries.Add(ConvertDataSeries(chart, item));
				}
			}

			return plot;
		}

		private static Plot ConvertPlot(Import.Models.Chart chart, ChartSeries chartSeries, int plotCount)
		{
			var info = ChartTypeExtensions.GetInfo(chartSeries.Type, chartSeries.Subtype);
			var plot = new Definition.Plot
			{
				Config = ConvertPlotConfig(chart, chartSeries, info),
				Name = $"Plot{plotCount}",
				Type = info.PlotType,
			};

			if (chartSeries.DataPoints.Count > 0)
			{
				plot.DataSeries.Add(ConvertDataSeries(chart, chartSeries));
			}

			if (info.SupportsCategoryEncoding())
			{
				plot.CategoryGroupings.AddRange(ConvertCategoryGroupingGrouping(chart));
			}

			if (info.SupportsSeriesEncoding())
			{
				plot.SeriesGroupings.AddRange(ConvertSeriesGroupingCollection(chart, info));
			}

			plot.Config.SeriesArrangement = info.Arrangement;

			ConvertBarSettings(plot.Config.Bar, chartSeries.Subtype);

			if (info.SupportsColorEncoding())
			{
				if (plot.SeriesGroupings.Any() && plot.SeriesGroupings[0].Grouping.GroupExpressions.Any())
				{
					plot.ColorSeries = new ColorLegendSeries
					{
						Field = plot.SeriesGroupings[0].Grouping.GroupExpressions.First(),
					};
				}
				else
				{
					plot.ColorSeries = new ColorLegendSeries
					{
						Mode = LegendMode.DataValues,
					};
				}
			}

			if (chartSeries.Subtype == "Bubble")
			{
				plot.SizeSeries = new SizeLegendSeries
				{
					Field = chartSeries.DataPoints[0].ChartDataPointValues.Size
				};
			}

			PlotDefaults.CorrectPlotDefaults(plot);

			ConvertLegend(plot, info, chart);

			return plot;
		}

		private static PlotConfig ConvertPlotConfig(Import.Models.Chart chart, ChartSeries chartSeries, ChartTypeInfo info)
		{
			string type = chartSeries.Type;
			var config = new PlotConfig
			{
				ClippingMode = ClippingMode.Clip,
			};
			config.Offset = chartSeries.Subtype.Contains("Exploded") ? 0.2 : 0.0;
			config.InnerRadius = chartSeries.Subtype.Contains("Doughnut") ? 0.5 : 0.0;
			config.AxisMode = info.IsRadial() ? AxisMode.Radial : AxisMode.Default;
			config.ShowNulls = ShowNulls.Gaps;
			config.StartAngle = 0;
			config.SwapAxes = SwapAxes(info);
			config.Sweep = 360;
			bool isSmooth = chartSeries.Subtype == "Smooth" && type == "Line";
			config.LineAspect = isSmooth ? LineAspect.Curve : LineAspect.Direct;
			return config;
		}

		private static bool SwapAxes(ChartTypeInfo info)
		{
			if (info.PlotType == PlotType.RadarArea || info.PlotType == PlotType.RadarLine ||
				info.PlotType == PlotType.Gantt || info.PlotType == PlotType.Bar)
			{
				return true;
			}
			return false;
		}

		private static void ConvertBarSettings(BarSettings settings, string subtype)
		{
			switch (subtype)
			{
				case "Pie":
				case "Doughnut":
				case "ExplodedDoughnut":
				case "ExplodedPie":
					settings.Width = 1d;
					return;
				case "Pyramid":
					settings.BottomWidth = 0.9;
					settings.NeckHeight = 0;
					settings.Overlap = 0;
					settings.TopWidth = 0;
					settings.Width = 0;
					return;
				case "Funnel":
					settings.BottomWidth = 0.3;
					settings.NeckHeight = 0;
					settings.Overlap = 0;
					settings.TopWidth = 0.9;
					settings.Width = 0.9;
					return;
			}

			settings.BottomWidth = 0.55;
			settings.NeckHeight = 1;
			settings.Overlap = 0;
			settings.TopWidth = 0.55;
			settings.Width = 0.55;
		}

		private static PlotArea ConvertPlotArea(Definition.Chart report_chart, Import.Models.Chart nsChart)
		{
			bool containsPercentage = nsChart.ChartData.ChartSeriesCollection
				.Where(item => item.Subtype.Contains("Percent") || item.Subtype.Contains("Pie") || item.Subtype.Contains("Doughnut")).Any();
			var result = new PlotArea();
			if (nsChart.ChartAreas.Count > 0)
			{
				if (nsChart.ChartAreas[0].CategoryAxes.Count > 0)
				{
					var axis = ConvertAxis(report_chart, nsChart, nsChart.ChartAreas[0].CategoryAxes[0], true, false);
					axis.Plots.AddRange(report_chart.Plots.Select(item => item.Name));
					result.Axes.Add(axis);
				}

				if (nsChart.ChartAreas[0].ValueAxes.Count > 0)
				{
					var axis = ConvertAxis(report_chart, nsChart, nsChart.ChartAreas[0].ValueAxes[0], false, containsPercentage);
					axis.Plots.AddRange(report_chart.Plots.Select(item => item.Name));
					result.Axes.Add(axis);
				}

				result.Style = nsChart.ChartAreas[0].Style;
			}

			return result;
		}

		private static Axis ConvertAxis(Definition.Chart report_chart, Import.Models.Chart nsChart, ChartAxis nsAxis, bool type, bool containsPercentage)
		{
			var format = StringExp2Exp(nsAxis.Style.Format);

			var axisFormat = containsPercentage && !type && format.IsEmptyString ? ExpressionInfo.FromString("p0") : format;

			var result = new Axis();
			result.Type = type ? AxisType.Category : AxisType.Value;
			result.AxisLine = BoolExp2Bool(nsAxis.Visible, true);
			result.Format = axisFormat;
			result.LabelStyle = new global::GrapeCity.ActiveReports.PageReportModel.Style();
			result.Labels = !BoolExp2Bool(nsAxis.HideLabels, false) && BoolExp2Bool(nsAxis.Visible, true);
			result.LogBase = double.TryParse(nsAxis.LogBase, out double logBase) ? logBase : 10;
			result.LabelAngle = int.TryParse(nsAxis.LabelsAngle, out int labelAngle) ? labelAngle : 0;
			result.MajorGrid = BoolExp2Bool(nsAxis.MajorGridLines.Enabled ?? "true", true);
			result.MajorGridStyle = nsAxis.MajorGridLines.Style;
			result.MajorTicks = Enum.TryParse(nsAxis.MajorTickMarks.Type, out TickMark majorTicks) ? majorTicks : TickMark.Cross;
			if (result.MajorGrid)
			{
				result.MajorGridStyle.Border = PlotDefaults.GetDefaultLineStyle(result.MajorGridStyle.Border, null, null, null);
			}
			result.MajorTickSize = int.TryParse(nsAxis.MajorTickMarks.Length, out int majorTickSize) ? ExpressionInfo.FromString($"{majorTickSize}pt") : ExpressionInfo.FromString("4pt");
			result.MajorTickStyle = nsAxis.MajorTickMarks.Style;
			result.MajorUnit = NaN(nsAxis.Interval) ? result.MajorUnit : nsAxis.Interval;
			result.Max = NaN(nsAxis.Max) ? result.Max : nsAxis.Max;
			result.MinorGrid = BoolExp2Bool(nsAxis.MinorGridLines.Enabled, false);
			result.MinorGridStyle = nsAxis.MinorGridLines.Style;
			result.MinorTicks = Enum.TryParse(nsAxis.MinorTickMarks.Type, out TickMark minorTicks) ? minorTicks : TickMark.Cross;
			if (result.MinorGrid)
			{
				result.MinorGridStyle.Border = PlotDefaults.GetDefaultLineStyle(result.MinorGridStyle.Border, null, null, null);
			}
			result.MinorTickSize = int.TryParse(nsAxis.MinorTickMarks.Length, out int minorTickSize) ? ExpressionInfo.FromString($"{minorTickSize}pt") : ExpressionInfo.FromString("2pt");
			result.MinorTickStyle = nsAxis.MinorTickMarks.Style;
			result.MinorUnit = nsAxis.MinorGridLines.Interval;
			result.Min = NaN(nsAxis.Min) ? result.Min : nsAxis.Min;
			result.Origin = NaN(nsAxis.CrossAt) ? result.Origin : nsAxis.CrossAt;
			result.Reversed = BoolExp2Bool(nsAxis.Reverse, false);
			result.Position = string.IsNullOrEmpty(nsAxis.Location) ? AxisPosition.End : AxisPosition.Start;
			result.Title = nsAxis.Title.Caption;
			result.TitleStyle = nsAxis.Title.Style;
			result.LineStyle.Border = nsAxis.Style.Border;
			if (Enum.TryParse(nsAxis.MajorTickMarks.ToString(), out TickMark nsMajorTicks))
			{
				result.MajorTicks = nsMajorTicks;
			}
			if (Enum.TryParse(nsAxis.MinorTickMarks.ToString(), out TickMark nsMinorTicks))
			{
				result.MinorTicks = nsMinorTicks;
			}

			if (BoolExp2Bool(nsAxis.LogScale, false))
			{
				result.Scale = ValueScaleType.Logarithmic;
			}
			else if (type)
			{
				result.Scale = ValueScaleType.Ordinal;
			}
			else if (!type & containsPercentage)
			{
				result.Scale = ValueScaleType.Percentage;
			}
			else
			{
				result.Scale = ValueScaleType.Linear;
			}
			ConvertStyle(result.LabelStyle, nsAxis.Style);
			return result;
		}

		private static void ConvertPalette(Definition.Chart dvChart, Import.Models.Chart nsChart)
		{
			if (nsChart.Palette == (ExpressionInfo)"Custom")
			{
				dvChart.Palette = ChartPalette.Custom;
				nsChart.CustomPaletteColors.ForEach(color => dvChart.CustomPalette.Add(color));
				return;
			}

			if (Enum.TryParse((string)nsChart.Palette, true, out ChartPalette palette))
			{
				dvChart.Palette = palette;
			}
		}

		private static void ConvertCommonProperties(Definition.Chart dvChart, Import.Models.Chart nsChart)
		{
			dvChart.Bookmark = nsChart.Bookmark;
			dvChart.DataElementName = nsChart.DataElementName;
			dvChart.DataElementOutput = nsChart.DataElementOutput;
			dvChart.Height = nsChart.Height;
			dvChart.Label = nsChart.Label;
			dvChart.Left = nsChart.Left;
			dvChart.Name = nsChart.Name;
			dvChart.Style = nsChart.Style;
			dvChart.ToolTip = nsChart.ToolTip;
			dvChart.Top = nsChart.Top;
			dvChart.Visibility = nsChart.Visibility;
			dvChart.Width = nsChart.Width;
			dvChart.ZIndex = nsChart.ZIndex;
			dvChart.FixedHeight = nsChart.FixedHeight;
			dvChart.FixedWidth = nsChart.FixedWidth;
			dvChart.DataSetName = nsChart.DataSetName;
			dvChart.PageBreakAtStart = nsChart.PageBreak.BreakLocation == BreakLocation.StartOnly;
			dvChart.PageBreakAtEnd = nsChart.PageBreak.BreakLocation == BreakLocation.EndOnly;
			if (nsChart.PageBreak.BreakLocation == BreakLocation.StartAndEnd)
			{
				dvChart.PageBreakAtStart = true;
				dvChart.PageBreakAtEnd = true;
			}

			dvChart.NoRows = nsChart.ChartNoDataMessage.Caption;
			ConvertStyle(dvChart.Style, nsChart.ChartNoDataMessage.Style);
		}

		private static readonly Dictionary<string, HAlign> OldTitlePositions = new Dictionary<string, HAlign>
		{
			{ "Near", HAlign.Left },
			{ "Center", HAlign.Center },
			{ "Far", HAlign.Right },
		};

		private static void ConvertTitles(Definition.Chart dvChart, Import.Models.Chart nsChart)
		{
			Title nsTitle;
			TitlePosition titlePosition;
			nsTitle = nsChart.ChartTitles.FirstOrDefault(a => Enum.TryParse(a.Position.ToString(), out titlePosition) && IsNewPositionFormat(titlePosition))
					?? (Enum.TryParse(nsChart.Title.Position.ToString(), out titlePosition) && IsNewPositionFormat(titlePosition) ? nsChart.Title : null);
			
			if (nsTitle != null)
			{
				SetTitle(dvChart, nsTitle, true);
			}

			nsTitle = nsChart.ChartTitles.FirstOrDefault(a => !Enum.TryParse(a.Position.ToString(), out titlePosition) || !IsNewPositionFormat(titlePosition))
					?? (!Enum.TryParse(nsChart.Title.Position.ToString(), out titlePosition) || !IsNewPositionFormat(titlePosition) ? nsChart.Title : null);

			if (nsTitle != null)
				SetTitle(dvChart, nsTitle, false);
		}

		private static void SetTitle(Definition.Chart dvChart, Title nsTitle, bool footer)
		{
			var title = new HeaderFooter();

			title.Title = nsTitle.Caption;
			title.Style = nsTitle.Style;

			if (TryParseHAlign(nsTitle.Position, out var hAlign))
			{
				title.HAlign = hAlign;
			}

			ConvertStyle(title.Style, nsTitle.Style);
			if (footer)
			{
				dvChart.Footer = title;
				dvChart.Header.Title = string.Empty;
			}
			else
			{
				dvChart.Header = title;
			}
		}

		private enum TitlePosition
		{
			LeftTop,
			LeftCenter,
			LeftBottom,
			TopLeft,
			TopCenter,
			TopRight,
			RightTop,
			RightCenter,
			RightBottom,
			BottomLeft,
			BottomCenter,
			BottomRight
		}

		private static bool IsNewPositionFormat(TitlePosition chartTitlePosition) 
			=> chartTitlePosition == TitlePosition.LeftBottom || (int)chartTitlePosition >= 8;
		
		private static bool TryParseHAlign(string position, out HAlign horizontalAlignment)
		{
			var pos = position.Replace(VAlign.Bottom.ToString(), "").Replace(VAlign.Top.ToString(), "");
			if (Enum.TryParse(pos, out horizontalAlignment))
			{
				return true;
			}
			else if (OldTitlePositions.TryGetValue(pos, out horizontalAlignment))
			{
				return true;
			}
			return false;
		}

		private static DataSeries ConvertDataSeries(Import.Models.Chart nsChart, ChartSeries nsDataSeries)
		{
			var dataSeries = new DataSeries();
			switch (nsDataSeries.Type)
			{
				case "Range":
					if (nsDataSeries.Subtype == "Stock" || nsDataSeries.Subtype == "BoxPlot" || nsDataSeries.Subtype == "Candlestick")
					{
						dataSeries.Values.Add(new DataValue { Value = nsDataSeries.DataPoints[0].ChartDataPointValues.High ?? ExpressionInfo.EmptyString });
						dataSeries.Values.Add(new DataValue { Value = nsDataSeries.DataPoints[0].ChartDataPointValues.Low ?? ExpressionInfo.EmptyString });
						dataSeries.Values.Add(new DataValue { Value = nsDataSeries.DataPoints[0].ChartDataPointValues.Start ?? ExpressionInfo.EmptyString });
						dataSeries.Values.Add(new DataValue { Value = nsDataSeries.DataPoints[0].ChartDataPointValues.End ?? ExpressionInfo.EmptyString });
					}
					if (nsDataSeries.Subtype == "Bar")
					{
						dataSeries.Values.Add(new DataValue { Value = nsDataSeries.DataPoints[0].ChartDataPointValues.High ?? ExpressionInfo.EmptyString });
						dataSeries.Values.Add(new DataValue { Value = nsDataSeries.DataPoints[0].ChartDataPointValues.Low ?? ExpressionInfo.EmptyString });
					}
					break;
				case "Scatter":
					dataSeries.Values.Add(new DataValue { Value = nsDataSeries.DataPoints[0].ChartDataPointValues.X ?? ExpressionInfo.EmptyString });
					dataSeries.Values.Add(new DataValue { Value = nsDataSeries.DataPoints[0].ChartDataPointValues.Y ?? ExpressionInfo.EmptyString });
					break;

				case "Polar":
					dataSeries.Values.Add(new DataValue { Value = nsDataSeries.DataPoints[0].ChartDataPointValues.Y ?? ExpressionInfo.EmptyString });
					break;

				default:
					if(nsDataSeries.DataPoints[0].ChartDataPointValues.Y != null)
						dataSeries.Values.Add(new DataValue { Value = nsDataSeries.DataPoints[0].ChartDataPointValues.Y ?? ExpressionInfo.EmptyString });
					break;
			}

			dataSeries.Action = nsDataSeries.DataPoints[0].Action;
			dataSeries.Style = nsDataSeries.DataPoints[0].Style;
			dataSeries.Style.BackgroundColor = nsDataSeries.DataPoints[0].Style.Color;
			dataSeries.Marker.Visible = nsDataSeries.DataPoints[0].Marker.Type != "None";
			switch (nsDataSeries.DataPoints[0].Marker.Type.ToString())
			{
				case "Square":
					dataSeries.Marker.Shape = MarkerShape.Box;
					break;
				case "Circle":
					dataSeries.Marker.Shape = MarkerShape.Dot;
					break;
				case "Diamond":
					dataSeries.Marker.Shape = MarkerShape.Diamond;
					break;
				case "Triangle":
					dataSeries.Marker.Shape = MarkerShape.Triangle;
					break;
				case "Cross":
					dataSeries.Marker.Shape = MarkerShape.X;
					break;
				default:
					dataSeries.Marker.Shape = MarkerShape.Auto;
					break;
			}

			dataSeries.Marker.Style = nsDataSeries.DataPoints[0].Marker.Style;
			dataSeries.Marker.Style.BorderStyle.Default = ExpressionInfo.FromString("Solid");
			dataSeries.Marker.Style.BorderWidth.Default = nsDataSeries.DataPoints[0].Marker.Style.Border.Width;
			dataSeries.Marker.Style.BackgroundColor = nsDataSeries.DataPoints[0].Marker.Style.Color;

			if (!nsDataSeries.DataPoints[0].ToolTip.IsEmptyString)
			{
				dataSeries.ToolTip.Value = nsDataSeries.DataPoints[0].ToolTip;
			}

			if (nsDataSeries.DataPoints[0].ChartDataLabel != null)
			{
				if (!nsDataSeries.DataPoints[0].ChartDataLabel.Value.IsEmptyString && BoolExp2Bool(nsDataSeries.DataPoints[0].ChartDataLabel.Visible, false))
				{
					dataSeries.Label.Value = nsDataSeries.DataPoints[0].ChartDataLabel.Value;
				}

				dataSeries.Label.Style = nsDataSeries.DataPoints[0].ChartDataLabel.Style;
				dataSeries.Label.TextPosition = TextPosition.Auto;
				dataSeries.Label.ConnectingLineStyle = new Definition.Line
				{
					Style = nsDataSeries.Subtype.Contains("Pie") || nsDataSeries.Subtype.Contains("Doughnut") ? ExpressionInfo.FromString("Solid") : ExpressionInfo.FromString("None"),
					Width = ExpressionInfo.FromString("1pt"),
					Color = ExpressionInfo.FromString("Black")
				};
			}
			return dataSeries;
		}

		private static SeriesGroupingCollection ConvertSeriesGroupingCollection(Import.Models.Chart chart, ChartTypeInfo info)
		{
			var result = new SeriesGroupingCollection();
			if (info.SupportsCategoryEncoding())
			{
				var nsHierarchy = chart.ChartSeriesHierarchy;
				if (nsHierarchy?.ChartMembers != null)
				{
					nsHierarchy.ChartMembers.ForEach(nsMember =>
					{
						if (nsMember.Grouping.GroupExpressions.Any())
						{
							var dvGrouping = new SeriesGrouping();
							ConvertGroupingBase(dvGrouping, nsMember);
							result.Add(dvGrouping);
						}
					});
				}

				return result;
			}

			ChartMember nsMember1 = null;

			if (chart.ChartSeriesHierarchy != null
				&& chart.ChartSeriesHierarchy.ChartMembers.Any()
				&& chart.ChartSeriesHierarchy.ChartMembers.First().Grouping.GroupExpressions.Any())
			{
				nsMember1 = chart.ChartSeriesHierarchy.ChartMembers.First();
			}
			else if (chart.ChartCategoryHierarchy != null
					 && chart.ChartCategoryHierarchy.ChartMembers.Any()
					 && chart.ChartCategoryHierarchy.ChartMembers.First().Grouping.GroupExpressions.Any())
			{
				nsMember1 = chart.ChartCategoryHierarchy.ChartMembers.First();
			}

			if (nsMember1 != null)
			{
				var dvGrouping = new SeriesGrouping();
				ConvertGroupingBase(dvGrouping, nsMember1);
				result.Add(dvGrouping);
			}

			return result;
		}

		private static CategoryGroupingCollection ConvertCategoryGroupingGrouping(Import.Models.Chart chart)
		{
			var result = new CategoryGroupingCollection();
			if (chart.ChartCategoryHierarchy == null)
				return result;
			chart.ChartCategoryHierarchy.ChartMembers?.ForEach(nsMember =>
			{
				var dvGrouping = new CategoryGrouping();
				dvGrouping.Label = nsMember.Label;
				ConvertGroupingBase(dvGrouping, nsMember);
				ConvertToExpressionInfos(dvGrouping, chart.ChartCategoryHierarchy.ChartMembers);
				result.Add(dvGrouping);
			});
			return result;
		}

		private static void ConvertToExpressionInfos(CategoryGrouping nsMember, Collection<ChartMember> chartMembers)
		{
			if (chartMembers.Count == 0)
				return;
			nsMember.Grouping.GroupExpressions.AddRange(chartMembers
				.SelectMany(item => item.Grouping.GroupExpressions));
			ConvertToExpressionInfos(nsMember, chartMembers.FirstOrDefault().ChartMembers);
		}

		private static void ConvertGroupingBase(GroupingBase dvMember, ChartMember nsMember)
		{
			dvMember.Grouping.GroupExpressions.AddRange(nsMember.Grouping.GroupExpressions);
			dvMember.Sorting.AddRange(nsMember.SortExpressions.Select(item => new SortBy()
			{
				Direction = item.Direction,
				SortExpression = item.Value
			}));
		}

		private static Position ConvertPosition(string position)
		{
			var pos = position ?? "Right";
			if (pos.Contains("Top"))
				return Position.Top;
			if (pos.Contains("Bottom"))
				return Position.Bottom;
			if (pos.Contains("Right"))
				return Position.Right;
			if (pos.Contains("Left"))
				return Position.Left;
			return Position.Right;
		}

		private static void ConvertLegend(Definition.Plot plot, ChartTypeInfo type, Import.Models.Chart chart)
		{
			var nsLegend = chart.Legends.FirstOrDefault();
			if (!(nsLegend is null))
			{
				BoolExp2Bool(nsLegend.Hidden, false);
			};
			ConvertPosition(nsLegend?.Position?.ToString());

			if (type.SupportsColorEncoding())
				ConvertLegend(plot.ColorSeries, nsLegend);
			if (type.SupportsSizeEncoding())
				ConvertLegend(plot.SizeSeries, nsLegend);
			if (type.SupportsShapeEncoding())
				ConvertLegend(plot.ShapeSeries, nsLegend);
		}

		private static void ConvertLegend(LegendSeries series, ChartLegend nsLegend)
		{
			var visible = nsLegend == null || BoolExp2Bool(nsLegend.Hidden, false);
			var position = ConvertPosition(nsLegend?.Position?.ToString());
			series.Hidden = visible;
			series.Orientation = Orientation.Vertical;
			series.Position = position;
			if (nsLegend != null)
			{
				series.Style = nsLegend.Style;
				series.Title = nsLegend.Title.Caption;
				ConvertStyle(series.TextStyle, nsLegend.Style);
				ConvertStyle(series.TitleStyle, nsLegend.Title.Style);
			}
		}

		private static ExpressionInfo StringExp2Exp(ExpressionInfo exp)
		{
			if (string.IsNullOrEmpty(exp) || string.Equals(exp, "inherit", StringComparison.OrdinalIgnoreCase) || string.Equals(exp, "inherited", StringComparison.OrdinalIgnoreCase))
			{
				return ExpressionInfo.EmptyString;
			}
			return exp;
		}

		private static void ConvertStyle(Style res, Style format)
		{
			res.Color = format.Color;
			res.FontFamily = format.FontFamily;
			res.FontSize = format.FontSize;
			res.FontStyle = format.FontStyle;
			res.FontWeight = format.FontWeight;
			res.TextAlign = format.TextAlign;
			res.TextDecoration = format.TextDecoration;
			res.TextIndent = format.TextIndent;
			res.TextJustify = format.TextJustify;
		}
		private static bool NaN(ExpressionInfo value) => value?.ToString() == "NaN";

		private static bool BoolExp2Bool(ExpressionInfo exp, bool defValue)
		{
			if (bool.TryParse(exp, out bool result))
			{
				return result;
			}
			return defValue;
		}
	}
#pragma warning restore
}
#endif
