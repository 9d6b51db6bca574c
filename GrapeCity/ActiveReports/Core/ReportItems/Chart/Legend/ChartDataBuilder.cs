/*
 * Flattens chart plots into row tables: one list of dictionaries per plot, where each dictionary
 * maps encoded field names to category group values, series group values, data values, labels,
 * tooltips and legend field values. BuildPlotData walks every series and category cell of a plot's
 * data point grid, picks an existing row or a new one for each point, and fills it through the Add
 * helpers. Along the way it writes legend values into the colour, shape and size legend points.
 * Rows of different series are merged by index arithmetic over the number of data series
 * definitions, so the series-then-category loop order decides which row a point lands in.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Extensions;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.Enterprise.Data.Expressions;
using DataValue = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.DataValue;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class ChartDataBuilder
	{
		/// <summary>
		/// Builds rows for every plot of the chart and discards the per-plot colour value lists.
		/// </summary>
		internal static List<List<Dictionary<string, object>>> BuildFromChart(IChart chart)
		{
			List<List<string>> colors;
			return ChartDataBuilder.BuildPlotData(chart.Plots, chart, out colors);
		}

		/// <summary>
		/// Same as BuildFromChart for a single plot, so the result holds exactly one row list.
		/// </summary>
		internal static List<List<Dictionary<string, object>>> BuildFromPlot(IPlot plot, IChart chart)
		{
			List<List<string>> colors;
			return ChartDataBuilder.BuildPlotData(new[] { plot }, chart, out colors);
		}

		/// <summary>
		/// Returns one row list per plot in plot order, and through colors one list per plot of the
		/// distinct colour legend values seen, compared by their string form; the chart must
		/// implement IServiceProvider, as the cast throws otherwise.
		/// </summary>
		internal static List<List<Dictionary<string, object>>> BuildPlotData(IEnumerable<IPlot> plots, IChart chart, out List<List<string>> colors)
		{
			// for evaluating data field
			var evaluator = (IExpressionEvaluatorService)((IServiceProvider)chart).GetService(typeof(IExpressionEvaluatorService));

			colors = new List<List<string>>();

			var ret = new List<List<Dictionary<string, object>>>();
			foreach (var plot in plots) 
			{
				List<string> colorlist = new List<string>();
				colors.Add(colorlist);
				var data = new List<Dictionary<string, object>>();
			    var serieslen = plot.Definition.DataSeries.Count;
                
                // Integer quotient of series members over data series definitions, e.g. 6 series
                // with 2 definitions gives 3; it is 0 when the plot has no definitions, which also
                // avoids dividing by zero.
                var categorylen = serieslen > 0 ? plot.SeriesCount / serieslen : 0;
			    
				var defSeriesGroup = plot.Definition.SeriesGroupings.SelectMany(e => e.Grouping.GroupExpressions);
				// Only a single series grouping expression can be matched against legend fields;
				// with zero or several expressions this is null.
				var singlefield = defSeriesGroup.Count() == 1 ? defSeriesGroup.First() : null;

                // When a legend field is exactly the series grouping expression, the series group
                // value is reused as that legend's value.
                var hasColorSeriesSameField = !plot.Definition.ColorSeries.Field.IsEmptyString && plot.Definition.ColorSeries.Field == singlefield;
		        var hasShapeSeriesSameField = !plot.Definition.ShapeSeries.Field.IsEmptyString && plot.Definition.ShapeSeries.Field == singlefield;
		        var hasSizeSeriesSameField = !plot.Definition.SizeSeries.Field.IsEmptyString && plot.Definition.SizeSeries.Field == singlefield;

                // For XY plots these track how many rows the current block of series has created
                // and the category of the last one, which GetRowSeriesGroupXY uses to find the
                // rows later series in the block merge into.
                int convergingSeriesCount = 0;
			    int lastConvergingCategoryIndex = 0;

				for (var series = 0; series < plot.SeriesCount; series++)
				{
					for (var category = 0; category < plot.CategoriesCount; category++)
					{
						var dataPoint = plot.DataPointCollection[series, category];

						// The grid returns null when the cell lookup is out of range; such cells
						// add nothing and create no row.
						if (dataPoint == null)
						{
							continue;
						}						

						// The row is either a fresh dictionary or one created earlier for a
						// sibling series; a fresh one is empty, which is how isnew is decided
						// before anything is added.
						Dictionary<string, object> temp = plot.Definition.IsXYType() ? GetRowSeriesGroupXY(data, series, category, categorylen, serieslen, convergingSeriesCount) : GetRowSeriesGroup(data, series, category, plot.CategoriesCount, categorylen, serieslen);
						var isnew = temp.Values.Count == 0;
						ChartDataBuilder.AddCategoryGroupData(temp, dataPoint, plot.Type);
                        
					    var seriesValue = ChartDataBuilder.AddSeriesGroupData(temp, dataPoint);

				        ChartDataBuilder.AddDataValueData(temp, dataPoint, plot, chart, evaluator);

						if (plot.Definition.ColorSeries.Mode == LegendMode.DataValues)
                        {
                            // Gantt and any type whose name contains Range show the first two
                            // value captions joined by a dash, e.g. Low and High give Low-High;
                            // XY-capable plots with several values use the second caption, others
                            // the first.
                            if (plot.Type == PlotType.Gantt || plot.Type.ToString().Contains("Range"))
                            {
                                ChartDataBuilder.SetLegendSeriesValue(plot.ColorLegend.PointCollection?[series, category], string.Join("-", dataPoint.DataSeriesDefinition.Values.Take(2).Select(v => DvOptionBuilder.GetDataValueCaption(v, evaluator, false, false))));
                            }else if (plot.Definition.IsXYSupported && dataPoint.DataSeriesDefinition.Values.Count > 1)
                            {
                                ChartDataBuilder.SetLegendSeriesValue(plot.ColorLegend.PointCollection?[series, category], DvOptionBuilder.GetDataValueCaption(dataPoint.DataSeriesDefinition.Values[1], evaluator, false, false));
							}
                            else
                            {
                                ChartDataBuilder.SetLegendSeriesValue(plot.ColorLegend.PointCollection?[series, category], DvOptionBuilder.GetDataValueCaption(dataPoint.DataSeriesDefinition.Values.FirstOrDefault(), evaluator, false, false));
                            }
						}
						else if (plot.Definition.ColorSeries.Mode == LegendMode.SeriesGroups)
						{
							ChartDataBuilder.SetLegendSeriesValue(plot.ColorLegend.PointCollection?[series, category], seriesValue);
						}
						else
						{
                            // The fallback is the series value when the fields match, else null
                            // when IsColorSeriesValueHidden is true and the placeholder string
                            // when it is false; AddLegendData prefers the legend point's own
                            // non-null value over this.
                            object fieldvalue = hasColorSeriesSameField ? seriesValue : (ChartDataBuilder.IsColorSeriesValueHidden(dataPoint, plot) ? (object)null : "StubLegendValueHidden");
                            var colorSeriesValue = ChartDataBuilder.AddLegendData(temp, plot.Definition.ColorSeries, plot.ColorLegend.PointCollection?[series, category], fieldvalue);
							if (colorSeriesValue != null && !(colorlist.Contains(colorSeriesValue.ToString())))
							{
								// The colour legend value returned above is recorded, whether
								// or not TryAdd appended a new key to the row.
								colorlist.Add(colorSeriesValue.ToString());
							}
						}

						// Shape follows the colour scheme, but the placeholder is used only when
						// the shape field equals the colour field and IsColorSeriesValueHidden is
						// false; DataValues mode falls into the else branch here.
						if (plot.Definition.ShapeSeries.Mode == LegendMode.SeriesGroups)
                        {
                            ChartDataBuilder.SetLegendSeriesValue(plot.ShapeLegend.PointCollection?[series, category], seriesValue);
						}
						else
						{
                            object fieldvalue = hasShapeSeriesSameField ? seriesValue : (ChartDataBuilder.IsColorSeriesValueHidden(dataPoint, plot) || (plot.Definition.ColorSeries.Field != plot.Definition.ShapeSeries.Field) ? (object)null : "StubLegendValueHidden");
                            ChartDataBuilder.AddLegendData(temp, plot.Definition.ShapeSeries, plot.ShapeLegend.PointCollection?[series, category], fieldvalue);
						}

						// Size never uses the placeholder: the series value when its field matches
						// the series grouping, else null, leaving the legend point's value to
						// decide.
						if (plot.Definition.SizeSeries.Mode == LegendMode.SeriesGroups)
                        {
                            ChartDataBuilder.SetLegendSeriesValue(plot.SizeLegend.PointCollection?[series, category], seriesValue);
						}
						else
						{
                            ChartDataBuilder.AddLegendData(temp, plot.Definition.SizeSeries, plot.SizeLegend.PointCollection?[series, category], hasSizeSeriesSameField ? seriesValue : (object)null);
						}

						// Only new rows are appended; merged rows are already in data and were
						// updated in place.
						if (isnew)
						{
							data.Add(temp);

							if (plot.Definition.IsXYType())
							{
								convergingSeriesCount++;
								lastConvergingCategoryIndex = category;
							}
						}
						else if (plot.Definition.IsXYType() && series % serieslen == serieslen - 1 && lastConvergingCategoryIndex == category)
						{
							convergingSeriesCount = 0; // reset for the next row of chart
						}
					}
				}

				ret.Add(data);
			}

			return ret;
		}

        /// <summary>
        /// Series are taken in blocks of serieslen: the first of a block creates rows, the rest
        /// merge into data.Count - xySeriesCount + category. Example with serieslen 2, 6 series, 4
        /// categories: series 0 creates rows 0 to 3 (count 4), series 1 category 2 gets 4 - 4 + 2 =
        /// 2; after the reset series 2 creates rows 4 to 7 and series 3 maps onto them. An index
        /// past the end yields a new row.
        /// </summary>
        private static Dictionary<string, object> GetRowSeriesGroupXY(List<Dictionary<string, object>> data, int series, int category, int cagegorylen, int serieslen, int xySeriesCount)
        {

            // A single data series definition never merges: every point gets its own row.
            if (serieslen == 1)
            {
                return new Dictionary<string, object>();
            }
            else if (serieslen > 1)
            {
                if (cagegorylen > 1)
                {
                    if (series % serieslen == 0)
                    {
                        return new Dictionary<string, object>();
                    }
                    else
                    {
                        var nextSeriesIndex = data.Count - xySeriesCount + category;
                        
						if (data.Count > nextSeriesIndex)
                        {
                            return data[nextSeriesIndex];
						}
                        else
                        {
                            return new Dictionary<string, object>();
                        }
                    }
                }
                else
                {
                    // With at most one series per definition, every series after the first merges
                    // into the row at its category index, which must already exist.
                    if (series != 0)
                    {
                        return data[category];
                    }
                    else
                    {
                        return new Dictionary<string, object>();
                    }
                }
            }
            else
            {
                return new Dictionary<string, object>();
            }
        }

        /// <summary>
        /// The first cagegorylen series create rows; series s beyond that merges into len * (s %
        /// cagegorylen) + category, relying on the first block having laid rows out as series * len
        /// + category. Example: 2 definitions, 6 series so cagegorylen 3, len 4: series 4 category
        /// 1 gets 4 * 1 + 1 = 5, the row of series 1 category 1. A missing row makes the List
        /// indexer throw ArgumentOutOfRangeException.
        /// </summary>
        private static Dictionary<string, object> GetRowSeriesGroup(List<Dictionary<string, object>> data, int series, int category, int len, int cagegorylen, int serieslen)
        {
            if (serieslen == 1)
            {
                return new Dictionary<string, object>();
            }
            else if (serieslen > 1)
            {
                if (cagegorylen > 0)
                {
                    if (series / cagegorylen < 1)
                    {
                        return new Dictionary<string, object>();
                    }

                    return data[len * (series % cagegorylen) + category];
                }
                else
                {
                    // Fewer series than definitions gives cagegorylen 0; then series 0 creates
                    // rows and each later series merges by category index.
                    if (series == 0)
                    {
                        return new Dictionary<string, object>();
                    }

                    return data[category];
                }
            }
            else
            {
                return new Dictionary<string, object>();
            }
        }

		/// <summary>
		/// Walks the category group chain from the point's own level up through its parents, adding
		/// one value per level under the level's encoded name, plus a label entry keyed by the
		/// label expression's hash code when a label is set.
		/// </summary>
		private static void AddCategoryGroupData(Dictionary<string, object> data, IPlotDataPoint dataPoint, PlotType plotType)
		{
			GroupInfo groupinfo = dataPoint.CategoryGroupInfo;

			while (groupinfo != null)
			{
				switch (plotType)
				{
					// Financial plot types keep DateTime categories as they are and turn any other
					// grouping value into its string, with null staying null.
					case PlotType.Candlestick:
					case PlotType.HighLowOpenClose:
					case PlotType.HighLowClose:
						if (groupinfo.InternalGroupingValue is DateTime)
						{
							DictionaryHelper.TryAdd(data, ChartUtility.GetCategoryFieldName(groupinfo.InternalName), groupinfo.InternalGroupingValue);
							break;
						}

						DictionaryHelper.TryAdd(data, ChartUtility.GetCategoryFieldName(groupinfo.InternalName), groupinfo.InternalGroupingValue?.ToString());
						break;
					default:
						DictionaryHelper.TryAdd(data, ChartUtility.GetCategoryFieldName(groupinfo.InternalName), groupinfo.InternalGroupingValue);
						break;
				}

				if (!groupinfo.LabelField.IsNullOrEmpty())
				{
                    DictionaryHelper.TryAdd(data, ChartUtility.GetCategoryLabelName(((object)groupinfo.LabelField).GetHashCode().ToString()), groupinfo.LabelValue);
				}

				groupinfo = groupinfo.Parent;
			}
		}

        /// <summary>
        /// Gathers the series group chain innermost first. Several levels join the values' string
        /// forms with " - " under a key built from the concatenated names. One level returns its
        /// value unchanged, and none returns null and adds nothing.
        /// </summary>
        private static object AddSeriesGroupData(Dictionary<string, object> data, IPlotDataPoint dataPoint)
		{
			GroupInfo groupinfo = dataPoint.SeriesGroupInfo;
			List<string> seriesNames = new List<string>();
			List<object> seriesValues = new List<object>();
			while (groupinfo != null)
			{
				seriesNames.Add(groupinfo.InternalName);
				seriesValues.Add(groupinfo.InternalGroupingValues);
				
				groupinfo = groupinfo.Parent;
			}

			var seriesValue = seriesValues.Count > 1 ? string.Join(" - ", seriesValues) : seriesValues.Count == 1 ? seriesValues[0] : null;

			if (seriesNames.Count > 0 && seriesValue != null)
			{
				DictionaryHelper.TryAdd(data, ChartUtility.GetDetailFieldName(string.Join("", seriesNames)), seriesValue);
			}

		    return seriesValue;
		}
		/// <summary>
		/// A plot that supports XY but is not drawn as XY and has two or more values stores only
		/// the second value. Otherwise values are paired with definitions by index, values beyond
		/// the definition count are dropped, and on XY plots the first value is keyed by the X
		/// field encoding of its display text.
		/// </summary>
		private static void AddDataValueData(Dictionary<string, object> data, IPlotDataPoint dataPoint, IPlot plot, IChart chart, IExpressionEvaluatorService evaluator)
        {
            if (plot.Definition.IsXYSupported && !plot.Definition.IsXYType() && dataPoint.DataSeriesDefinition.Values.Count() > 1)
            {
                var dataDefinition = dataPoint.DataSeriesDefinition.Values[1];
                var dataValue = dataPoint.DataValues[1];
                var fieldname = DvOptionBuilder.GetDataValueCaption(dataDefinition, evaluator, false, false);
                DictionaryHelper.TryAdd(data, fieldname, dataValue);
            }
            else
            {
                for (int i = 0; i < dataPoint.DataValues.Count(); i++)
                {
                    if (i < dataPoint.DataSeriesDefinition.Values.Count())
                    {
                        var dataDefinition = dataPoint.DataSeriesDefinition.Values[i];
                        var dataValue = dataPoint.DataValues[i];
                        var fieldname = DvOptionBuilder.GetDataValueCaption(dataDefinition, evaluator, false, false);
                        if (i == 0 && plot.Definition.IsXYType())
                        {
                            fieldname = ChartUtility.GetXFieldEncodingName(DvOptionBuilder.GetDisplayText(dataDefinition.Value, true));
                        }
                        DictionaryHelper.TryAdd(data, fieldname, dataValue);
                    }
                }
            }

            // Entries are written only when both the expression and the evaluated label exist.
            // With several data series the entry is an empty string; with one it is formatted with
            // the style format or, when that is empty, a numeric format chosen from the value.
            if (!dataPoint.DataSeriesDefinition.Label.Value.IsEmptyString && dataPoint.DataLabel != null)
            {
                if (plot.Definition.DataSeries.Count > 1)
				{
                    DictionaryHelper.TryAdd(data, ChartUtility.GetLabelEncodingName(dataPoint.DataSeriesDefinition.Label), string.Empty);
				}
                else
				{
                    string format = string.IsNullOrEmpty(dataPoint.DataLabel.Style.Format) ? NumericFormatHelper.GetNumericFormat(dataPoint.DataLabel.Value) : dataPoint.DataLabel.Style.Format;
                    string formattedValue = TextFormatter.GetFormattedText(dataPoint.DataLabel.Value, format, chart);
                    DictionaryHelper.TryAdd(data, ChartUtility.GetLabelEncodingName(dataPoint.DataSeriesDefinition.Label), formattedValue);
				}
            }

            // Tooltips follow the same rule as labels, using the tooltip's own format.
            if (!dataPoint.DataSeriesDefinition.ToolTip.Value.IsEmptyString && dataPoint.ToolTip != null)
            {
                if (plot.Definition.DataSeries.Count > 1)
				{
                    DictionaryHelper.TryAdd(data, ChartUtility.GetToolTipEncodingName(dataPoint.DataSeriesDefinition.ToolTip), string.Empty);
				}
                else
				{
                    string format = string.IsNullOrEmpty(dataPoint.ToolTip.Format) ? NumericFormatHelper.GetNumericFormat(dataPoint.ToolTip.Value) : dataPoint.ToolTip.Format;
                    string formattedValue = TextFormatter.GetFormattedText(dataPoint.ToolTip.Value, format, chart);
					DictionaryHelper.TryAdd(data, ChartUtility.GetToolTipEncodingName(dataPoint.DataSeriesDefinition.ToolTip), formattedValue);
				}
            }
        }

        /// <summary>
        /// Writes only non-empty expression fields, keyed by the expression's display text, and
        /// returns what it wrote. A non-null fieldvalue wins only when the legend point is missing
        /// or has no value; otherwise the point's value, possibly null, is written. Other fields
        /// add nothing and return null.
        /// </summary>
        private static object AddLegendData(Dictionary<string, object> data, LegendSeries legendSeries, IPlotLegendPoint legendPoint, object fieldvalue = null)
        {
			if (!legendSeries.Field.IsNullOrEmpty())
			{
				if (legendSeries.Field.IsExpression)
				{
                    var fieldname = DvOptionBuilder.GetDisplayText(legendSeries.Field, false);
                    if (fieldvalue != null && legendPoint?.Value == null)
                    {
                        DictionaryHelper.TryAdd(data, fieldname, fieldvalue);
                        return fieldvalue;
                    }
                    else
                    {
    					DictionaryHelper.TryAdd(data, fieldname, legendPoint?.Value);
	    				return legendPoint?.Value;
					}
				}            
			}

			return null;
        }

        private static void SetLegendSeriesValue(IPlotLegendPoint legendPoint, object legendValue)
        {
            var legendData = legendPoint as PlotLegendPointAdapter;

            if (legendData == null)
                return;

            if (legendData.LegendType == LegendType.Size)
            {
                if (legendValue is IConvertible convertedValue)
                {
                    try
                    {

                        legendData.Value = Convert.ToDouble(convertedValue);
                    }
                    catch (Exception)
                    {
                        // ignore
                    }
                }
                else
                {
                    legendData.Value = legendValue;
                }
            }
            else
            {
                legendData.Value = legendValue;
            }
        }

        /// <summary>
        /// Looks at most at the first two data values: false when all are null or there are none,
        /// false when all print as "0" on a plot without point markers, true otherwise, e.g. values
        /// 0 and 5 give true.
        /// </summary>
        private static bool IsColorSeriesValueHidden(IPlotDataPoint dataPoint, IPlot plot)
        {
            if (dataPoint.DataValues.Take(2).All(e => e == null))
            {
                return false;
            }

            if (dataPoint.DataValues.Take(2).All(e => e?.ToString() == "0"))
			{
				if (!plot.Definition.SupportsPointMarkers)
                {
                    return false;
                }
            }

            return true;
        }
	}
}
