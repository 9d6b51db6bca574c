/*
 * Builds legend entries from the data points of cartesian plots. For each definition, the matching
 * plot views are walked group by group and series by series. Each non-empty point is keyed by its
 * series values name and an optional summed label. The first point with a new key creates a
 * DataPoint2 and registers a view list in the chart's key map, and later points with that key join
 * the list. The appearance step then splits the chart's items into groups and tints one base color
 * across each group.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
#pragma warning disable 1591

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DataPointLabelBuilder : SortedLegendInitializer<DataPointCollection, ILegendValuesDefinition, DataPoint2>
	{
		#region constructor.

		public DataPointLabelBuilder(DataPointCollection items, List<ILegendValuesDefinition> definitions) : base(items, definitions)
		{
		}

		#endregion

		#region dependencies.

		protected override void InitializeDataPoints(IChartPlot plot)
		{
			// One formatter, built from the first definition's plugin collection, is shared by
			// every point created below, so Definitions is expected to have at least one entry.
			IValueFormatter formatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, ArrayExtensions.Get<ILegendValuesDefinition>(Definitions, 0)._pluginCollection);
			// New points are collected here and added to Chart.__items in one step after all
			// traversal ends.
			List<DataPoint2> points = new List<DataPoint2>();
			foreach (ILegendValuesDefinition definition in Definitions)
			{
				foreach (CartesianPlotView3 plotView in FindPlotViews(plot, definition))
				{
					if (plotView != null && definition != null)
					{
						plotView._traverseCartesianGroupView<IHitItem>((groupView, groupItem) =>
						{
							// plot view.
							groupView._traverseCartesianSeriesView<IHitItem>((seriesView, seriesItem) =>
							{
								// series view.
								string valuesName = seriesView.valueDefinition;
								foreach (IPointView pointView in seriesView._getCartesianPointViews())
								{
									string label = null;
									if (!pointView._isEmptyModel())
									{
										ChartValue aggregateValue = null;
										// With at least one data field, the label is the point's
										// Sum over the first field; otherwise it stays null and
										// every non-empty point of a series shares one key. For
										// example, sums 10, 10 and 20 in series "A" give two keys
										// and two legend points, and the first key holds two
										// views.
										if (definition._getValuesNameLegendEncodingDefinition()._dataFieldDefinitions.Count > 0)
										{
											aggregateValue = pointView._getAggregateValue(ArrayExtensions.Get<IDataFieldDefinition>(definition._getValuesNameLegendEncodingDefinition()._dataFieldDefinitions, 0)._getDataField(), Aggregate.Sum);
											label = (ChartValue)"" + aggregateValue;
										}
										ChartValue key = DataPoint2._generateKey(valuesName, label);
										// The key map lives on Chart, so a key already present
										// there reuses its list and no second DataPoint2 is
										// created for it.
										List<IPointView2> keyedViews = Chart._dataPointKeysMap._get(key);
										if (keyedViews == null)
										{
											keyedViews = new List<IPointView2>();
											string labelText = GetLabelText(aggregateValue, definition);
											DataPoint2 point = new DataPoint2(Chart, valuesName, label, labelText, formatter);
											ArrayExtensions.Append(points, new DataPoint2[] { point });
											Chart._dataPointKeysMap._set(key, keyedViews);
										}
										ArrayExtensions.Append(keyedViews, new IPointView2[] { pointView });
										// Skips the empty-point handling below, which applies only
										// to points with an empty model.
										continue;
									}
									// Only empty points pass through here; when no entry exists
									// for their key, the new list is not stored in the map.
									ChartValue pointKey = DataPoint2._generateKey(valuesName, label);
									List<IPointView2> pointViews = Chart._dataPointKeysMap._get(pointKey);
									if (pointViews == null)
									{
										pointViews = new List<IPointView2>();
									}
									ArrayExtensions.Append(pointViews, new IPointView2[] { pointView });
								}
							}, null);
						}, null);
					}
				}
			}
			ArrayExtensions.Append(Chart.__items, ArrayExtensions.toArray(points));
		}

		/// <summary>
		/// Colors are assigned before the legend adopter is applied.
		/// </summary>
		protected override void InitializeAppearance(IChartPlot plot)
		{
			UpdateColors(plot);
			ApplyLegendAdopter(plot);
		}

		/// <summary>
		/// Keeps only the cartesian views whose plot definition matches the item's; views of any
		/// other kind are skipped.
		/// </summary>
		private List<CartesianPlotView3> FindPlotViews(IChartPlot plot, ILegendItem item)
		{
			CartesianPlotView3 plotView;
			List<CartesianPlotView3> result = new List<CartesianPlotView3>();
			foreach (IPlotView view in plot._getPlotViews())
			{
				if (view is CartesianPlotView3)
				{
					plotView = view as CartesianPlotView3;
					if (plotView._getPlotDefinition() != item._getPlotDefinition())
					{
						continue;
					}
					ArrayExtensions.Append(result, new CartesianPlotView3[] { plotView });
				}
			}
			return result;
		}

		private string GetLabelText(ChartValue value, ILegendValuesDefinition definition)
		{
			// Without a data field there is no format source, so the label text is null.
			if (definition._getValuesNameLegendEncodingDefinition()._dataFieldDefinitions.Count > 0)
			{
				string format = ArrayExtensions.Get<IDataFieldDefinition>(definition._getValuesNameLegendEncodingDefinition()._dataFieldDefinitions, 0)._format;
				return FormatValue(value, format);
			}
			return null;
		}

		private string FormatValue(ChartValue value, string format)
		{
			IValueFormatter formatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, ArrayExtensions.Get<ILegendValuesDefinition>(Definitions, 0)._pluginCollection);
			if (formatter != null)
			{
				// With no explicit format, marker-type values get the default numeric format and
				// date values get the default date-time format; any other value keeps a null
				// format.
				if (format == null)
				{
					// number or not.
					if (ValueConverter2.IsMarkerType(value))
					{
						format = formatter.defaultFormat(DataType.Numeric, false);
					}
					else if (ValueConverter2.IsDateValue(value))
					{
						format = formatter.defaultFormat(DataType.DateTime, false);
					}
				}
			}
			return formatter.format(format, value, null);
		}

		private void UpdateColors(IChartPlot plot)
		{
			// One base color is requested for each non-empty group, and each member is tinted by
			// its position. For a group of 4, the ratios are 0, 0.25, 0.5 and 0.75.
			foreach (List<DataPoint2> group in GroupDataPoints())
			{
				if (group.Count > 0)
				{
					IColor baseColor = GetBaseColor(plot);
					int count = group.Count;
					for (int index = 0; index < count; index += 1)
					{
						ArrayExtensions.Get<DataPoint2>(group, index)._updateColor(TintColor(baseColor, index, count));
					}
				}
			}
		}

		private List<List<DataPoint2>> GroupDataPoints()
		{
			Dictionary<string, List<DataPoint2>> groupsByName = new Dictionary<string, List<DataPoint2>>();
			List<List<DataPoint2>> groups = new List<List<DataPoint2>>();
			// A point with a null key forms its own single-item group. The other points are
			// grouped by values name, in order of first appearance.
			foreach (DataPoint2 point in Chart.__items)
			{
				if (point._key() == null)
				{
					ArrayExtensions.Append(groups, new List<DataPoint2>[] { new List<DataPoint2>() { point } });
					continue;
				}
				string valuesName = point._valuesName();
				if (DictionaryExtensions.get(groupsByName, valuesName) == null)
				{
					DictionaryExtensions.set(groupsByName, valuesName, new List<DataPoint2>());
					ArrayExtensions.Append(groups, new List<DataPoint2>[] { DictionaryExtensions.get(groupsByName, valuesName) });
				}
				ArrayExtensions.Append(DictionaryExtensions.get(groupsByName, valuesName), new DataPoint2[] { point });
			}
			// result.
			return groups;
		}

		private IColor TintColor(IColor color, double index, double count)
		{
			// The int index and count arrive as doubles, so the ratio is fractional rather than
			// truncated; a null tint falls back to the base color.
			IColor tinted = ColorBuilder._buildColorByTint(color, index / count);
			if (tinted != null)
			{
				return tinted;
			}
			// result.
			return color;
		}

		private IColor GetBaseColor(IChartPlot plot)
		{
			var colorIterator = GetColorIterator(plot);
			return colorIterator._next(true);
		}

		#endregion
	}
}
