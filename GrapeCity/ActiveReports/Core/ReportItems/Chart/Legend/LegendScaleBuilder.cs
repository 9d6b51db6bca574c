/*
 * Finds the smallest and largest aggregated value over the legend's data points and stores them on
 * the legend data source. For gradient legends it then builds evenly spaced color stops and sets
 * up the legend's linear scale from those bounds. ApplyLayout reads the bounds that PrepareLayout
 * stored, so PrepareLayout has to run first.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Builds the value range and the color scale of a legend.
	/// </summary>
	internal class LegendScaleBuilder : LegendBase2<chl, IAggregateNumberFieldLegendEncoding>
	{
		public LegendScaleBuilder(chl overlayView, IAggregateNumberFieldLegendEncoding overlayAxisDefinition)
		: base(overlayView, overlayAxisDefinition)
		{
		}

		/// <summary>
		/// Collects the minimum and maximum of the aggregated point values.
		/// </summary>
		/// <param name="context">report engine context.</param>
		protected override void PrepareLayout(IChartPlot context)
		{
			double? currentValue = null;
			var plugins = context._getDefinition()._plotAreaOption.plugins;
			var pluginCollection = context._getDefinition()._pluginCollection;
			foreach (var pointView in DataPointsPolicyBuilders._defaultBuildInLegendDataPointsPolicyBuilders()._dataPointsPolicy(legendDataSource, plugins, pluginCollection)._getPointViews(context, legendDataSource))
			{
				double? pointViewAggregateValue = pointView._getAggregateValue(plotDefinition._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), plotDefinition._getAggregateFieldLegendEncodingDefinition()._aggregate);
				// Null and NaN aggregates are skipped, so if no point qualifies the stored bounds
				// are left as they were.
				if (pointViewAggregateValue != null && !double.IsNaN(pointViewAggregateValue.Value))
				{
					currentValue = legendDataSource.__maximum;
					if (currentValue == null || currentValue < pointViewAggregateValue)
					{
						legendDataSource.__maximum = pointViewAggregateValue;
					}

					// Values 5, 3, 8 give a maximum of 8 and a minimum of 3; the minimum is
					// replaced only when it is unset or greater than the value, otherwise the loop
					// continues.
					currentValue = legendDataSource.__minimum;
					if (currentValue != null && !(currentValue > pointViewAggregateValue))
					{
						continue;
					}

					legendDataSource.__minimum = pointViewAggregateValue;
				}
			}
		}

		/// <summary>
		/// Builds the gradient scale when needed and applies the adopter.
		/// </summary>
		/// <param name="context">report engine context.</param>
		protected override void ApplyLayout(IChartPlot context)
		{
			if (LegendHelper._isType(legendDataSource, LegendType.Gradient))
			{
				BuildGradientStops(context);
			}

			ApplyAdopter(context);
		}

		private void BuildGradientStops(IChartPlot context)
		{
			var gradient = legendDataSource._getLegendOption().gradient;
			var ranges = new List<IGradientStop>();
			var palette = gradient?.palette;
			if (palette != null && palette.Count > 0)
			{
				// A single palette color gives a flat gradient, with the same color at both 0 and
				// 1.
				if (palette.Count == 1)
				{
					ranges = new List<IGradientStop>
					{
						new ColorStop2(palette[0], 0),
						new ColorStop2(palette[0], 1)
					};
				}
				else
				{
					for (int index = 0; index < palette.Count; index++)
					{
						// Stops are evenly spaced from 0 to 1, so three colors sit at 0, 0.5 and
						// 1.
						ranges.Add(new ColorStop2(palette[index], (double)index / (palette.Count - 1)));
					}
				}
			}
			else
			{
				// With no palette, the first chart color fills both ends. That color may be null
				// if the iterator yields no ChartColor.
				ranges = new List<IGradientStop>
				{
					new ColorStop2(GetFirstColor(context), 0),
					new ColorStop2(GetFirstColor(context), 1)
				};
			}

			UpdateLinearScale(ranges, gradient);
		}

		private string GetFirstColor(IChartPlot context)
		{
			IColorIterator colorIterator = GetColorIterator(context);
			IColor currentColor = colorIterator.Next(true);
			// Entries that are not ChartColor are skipped until one is found or the iterator runs
			// out.
			while (currentColor != null)
			{
				if (currentColor is ChartColor chartColor)
				{
					return chartColor.color;
				}

				currentColor = colorIterator.Next(true);
			}

			return null;
		}

		private void UpdateLinearScale(List<IGradientStop> colorRanges, IGradient gradientOption)
		{
			List<double> yAxisTicks = null;

			ILinearScaleValue linearScale = new LinearScale(LinearAxisScalePolicy2._yLinearAxisScalePolicy, null);
			linearScale._setDomain(new List<double?> { legendDataSource.__minimum, legendDataSource.__maximum });
			linearScale._setRange(new List<double> { 0 });
			if (gradientOption != null && gradientOption.unit != null)
			{
				linearScale._setMajorUnit(gradientOption.unit);
			}

			// The rounded bounds from the scale overwrite the raw minimum and maximum, and may
			// widen the range.
			legendDataSource.__maximum = linearScale.niceMax();
			legendDataSource.__minimum = linearScale.niceMin();
			yAxisTicks = linearScale.ticks();
			legendDataSource.__ticks = yAxisTicks;

			// The legend scale's domain spans the first to last tick. A single tick sets only the
			// lower end, and no ticks leave the domain unchanged.
			if (yAxisTicks.Count == 1)
			{
				legendDataSource.__linearScale._updateDomain(yAxisTicks[0], null);
			}
			else if (yAxisTicks.Count > 1)
			{
				legendDataSource.__linearScale._updateDomain(yAxisTicks[0], yAxisTicks[yAxisTicks.Count - 1]);
			}

			legendDataSource.__linearScale._updateRange(colorRanges);
		}
	}
}
