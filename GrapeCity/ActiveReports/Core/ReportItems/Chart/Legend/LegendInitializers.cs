/*
 * Builds the legend content for chart plots from legend definitions, one initializer per legend
 * model. The factory picks an initializer by the legend's runtime type. Each initializer's Init
 * first gathers data from the plot and then sets up appearance, and that order matters:
 * PointLegendInitializer records the minimum and maximum aggregated values on the legend, and
 * ApplyScale later reads them to build a nice scale, ticks and gradient stops. _getColorByPoint
 * then maps a point's aggregated value through the legend's linear scale that ApplyScale updated.
 * The sorted variant reorders the legend's items by their sort values.
 */
using System;
using System.Collections.Generic;
using global::GrapeCity.DataVisualization.Chart.Legends;
using global::GrapeCity.DataVisualization.Options;
using global::GrapeCity.DataVisualization.Chart.Legends.Sorting;
using global::GrapeCity.DataVisualization.Chart.Options;
using global::GrapeCity.DataVisualization.Chart.Palettes;
using global::GrapeCity.DataVisualization.Chart.Styles;
using global::GrapeCity.DataVisualization.Chart.Drawing;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Adds item sorting to the base initializer for legends whose items are RelatedPointLegendItem
	/// entries kept in a LegendItemCollection.
	/// </summary>
	internal abstract class SortedLegendInitializer<TLegend, TDefinition, TItem> : LegendInitializerBase<TLegend, TDefinition> where TLegend : LegendItemCollection<TItem> where TDefinition : ILegendItem where TItem : RelatedPointLegendItem
	{
		public SortedLegendInitializer(TLegend legend, System.Collections.Generic.List<TDefinition> definitions) : base(legend, definitions)
		{
		}

		/// <summary>
		/// Reads the sort definition from the definition at index EmbeddedArrays.GetInt(0) and
		/// sorts Chart.__items in place, so Definitions must hold that index.
		/// </summary>
		protected void SortLegendItems()
		{
			System.Collections.Generic.List<IPlugin> plugins;
			PluginRegistry pluginCollection;
			ISortOrder sortDefinition = ArrayExtensions.Get<TDefinition>(this.Definitions, EmbeddedArrays.GetInt(0))._getSortDefinition();
			int i;
			if (sortDefinition != null)
			{
				i = 0;
			}
			else
			{
				i = 1;
			}
			// A null sort definition leaves the items in their current order.
			if (i == 0)
			{
				// Aggregated sorting needs a sort value policy built from the plot area plugins
				// and the chart's plugin registry. If none can be built, the method returns
				// without sorting.
				if (sortDefinition is IAggregatedSortDefinition)
				{
					plugins = this.Chart._getDefinition()._getPlotDefinition()._getPlotAreaOption().plugins;
					pluginCollection = this.Chart._getDefinition()._pluginCollection;
					if (!(LegendBuilders._default()._buildLegendItemSortValuePolicy(plugins, pluginCollection) != null))
					{
						return;
					}
				}
				// The comparer compares the items' sort values with the default data value
				// comparer.
				ArrayExtensions.SortWith<TItem>(this.Chart.__items, (System.Func<TItem, TItem, double>)delegate(TItem first, TItem second)
				{
					double result = DataValueComparer._defaultDataValueTypeComparer._compare(first._getSortValue(), second._getSortValue());
					// For descending order a positive result is replaced by
					// EmbeddedArrays.GetDouble(25) and a negative one by
					// EmbeddedArrays.GetDouble(1). A zero result is returned unchanged.
					if (!sortDefinition._isAscending)
					{
						if (result > EmbeddedArrays.GetDouble(0))
						{
							result = EmbeddedArrays.GetDouble(25);
						}
						else
						{
							if (result < EmbeddedArrays.GetDouble(0))
							{
								result = EmbeddedArrays.GetDouble(1);
							}
						}
					}
					return result;
				});
			}
		}
	}
	/// <summary>
	/// Base for legend initializers. It holds the legend and its definitions and fixes the order of
	/// the two initialization steps.
	/// </summary>
	internal abstract class LegendInitializerBase<TLegend, TDefinition> : ILegendInitializer where TLegend : IOverlayLegendDefinitions where TDefinition : ILegendItem
	{
		/// <summary>
		/// The legend model being initialized. Derived classes read and write its state through
		/// this field.
		/// </summary>
		protected readonly TLegend Chart;

		/// <summary>
		/// The legend's definitions. Several helpers read the entry at index
		/// EmbeddedArrays.GetInt(0), so the list must reach that index.
		/// </summary>
		protected readonly System.Collections.Generic.List<TDefinition> Definitions;

		protected abstract void InitializeDataPoints(IChartPlot plot);

		protected abstract void InitializeAppearance(IChartPlot plot);

		public LegendInitializerBase(TLegend legend, System.Collections.Generic.List<TDefinition> definitions)
		{
			this.Chart = legend;
			this.Definitions = definitions;
		}

		/// <summary>
		/// Runs data-point initialization before appearance, so appearance code can use values
		/// gathered from the plot.
		/// </summary>
		public void Init(IChartPlot plot)
		{
			this.InitializeDataPoints(plot);
			this.InitializeAppearance(plot);
		}

		/// <summary>
		/// Hands the plot and the legend, cast to ILegend, to the legend's adopter when it has one;
		/// otherwise it does nothing.
		/// </summary>
		protected void ApplyLegendAdopter(IChartPlot plot)
		{
			TLegend legend = this.Chart;
			int i;
			if (legend._getLegendAdopter() != null)
			{
				i = 0;
			}
			else
			{
				i = 1;
			}
			if (i == 0)
			{
				legend = Chart;
				legend._getLegendAdopter()._apply(plot, (ILegend)this.Chart);
			}
		}

		/// <summary>
		/// Prefers the color iterator of the definition's plot definition and falls back to the
		/// plot's own iterator when that is null.
		/// </summary>
		protected IColorIterator GetColorIterator(IChartPlot plot)
		{
			IColorIterator colorIterator = ArrayExtensions.Get<TDefinition>(this.Definitions, EmbeddedArrays.GetInt(0))._getPlotDefinition()._getColorIterator();
			if (colorIterator == null)
			{
				colorIterator = plot._colorIterator;
			}
			return colorIterator;
		}

		/// <summary>
		/// Returns the value color provider of the plot definition belonging to the definition at
		/// index EmbeddedArrays.GetInt(0).
		/// </summary>
		protected IValueColorProvider GetValueColorProvider()
		{
			return ArrayExtensions.Get<TDefinition>(this.Definitions, EmbeddedArrays.GetInt(0))._getPlotDefinition()._valueColorProvider;
		}
	}
	internal class LegendInitializerFactory : ILegendInitializerProvider, IInterfaceQueryable
	{
		/// <summary>
		/// Only overlay legend definitions are handled, and the concrete types are tested in order,
		/// so a legend matching several types gets the first match. Any other legend yields null.
		/// </summary>
		public ILegendInitializer _buildLegendInitializer(ILegend legend)
		{
			if (legend is IOverlayLegendDefinitions)
			{
				if (legend is LegendDataModelBase)
				{
					System.Collections.Generic.List<IAggregateFieldLegendEncoding> definitions = ArrayExtensions.asArray<IAggregateFieldLegendEncoding>(((LegendDataModelBase)legend)._definitions);
					return new LegendItemBuilder2(legend as LegendDataModelBase, definitions);
				}
				if (legend is SymbolLegendModel)
				{
					System.Collections.Generic.List<IAggregateFieldLegendEncoding> symbolDefinitions = ArrayExtensions.asArray<IAggregateFieldLegendEncoding>(((SymbolLegendModel)legend)._definitions);
					return new BarLegendInitializer(legend as SymbolLegendModel, symbolDefinitions);
				}
				if (legend is LinearScaleLegendModel)
				{
					System.Collections.Generic.List<IAggregateFieldLegendEncoding> scaleDefinitions = ArrayExtensions.asArray<IAggregateFieldLegendEncoding>(((LinearScaleLegendModel)legend)._definitions);
					return new PointLegendInitializer(legend as LinearScaleLegendModel, scaleDefinitions);
				}
			}
			return null;
		}

		/// <summary>
		/// Returns this instance when the name equals the looked-up resource string, and null for
		/// any other name.
		/// </summary>
		public IInterfaceQueryable queryInterface(string name)
		{
			int i;
			if (name == ResourceStrings.LookupString("", 57435))
			{
				i = 0;
			}
			else
			{
				i = 1;
			}
			if (i == 0)
			{
				return this;
			}
			return null;
		}
	}
	/// <summary>
	/// Initializer for linear scale legends. It tracks the value range of an aggregated field and
	/// builds a color gradient across that range.
	/// </summary>
	internal class PointLegendInitializer : LegendInitializerBase<LinearScaleLegendModel, IAggregateFieldLegendEncoding>
	{
		public PointLegendInitializer(LinearScaleLegendModel legend, List<IAggregateFieldLegendEncoding> definitions) : base(legend, definitions)
		{
		}

		/// <summary>
		/// Compares every definition with every point view from the legend data points policy. A
		/// pair counts only when both refer to the same plot definition object.
		/// </summary>
		protected override void InitializeDataPoints(IChartPlot plot)
		{
			PluginRegistry pluginCollection = plot._getDefinition()._pluginCollection;
			List<IPlugin> plugins = plot._getDefinition()._plotAreaOption.plugins;
			List<IPointView2> pointViews = DataPointsPolicyBuilders._defaultBuildInLegendDataPointsPolicyBuilders()._dataPointsPolicy(this.Chart, plugins, pluginCollection)._getPointViews(plot, this.Chart);
			using (List<IAggregateFieldLegendEncoding>.Enumerator definitionEnumerator = this.Definitions.GetEnumerator())
			{
				while ((!definitionEnumerator.MoveNext() ? 0 : 1) != 0)
				{
					IAggregateFieldLegendEncoding definition = definitionEnumerator.Current;
					using (List<IPointView2>.Enumerator pointEnumerator = pointViews.GetEnumerator())
					{
						while ((!pointEnumerator.MoveNext() ? 0 : 1) != 0)
						{
							IPointView2 pointView = pointEnumerator.Current;
							if ((object)pointView._getPlotDefinition() == (object)definition._getPlotDefinition())
							{
								double? value = (double?)pointView._getAggregateValue(definition._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), (System.Nullable<global::GrapeCity.DataVisualization.Options.Aggregate>)definition._getAggregateFieldLegendEncodingDefinition()._aggregate);
								int j;
								if (value != null)
								{
									j = 0;
								}
								else
								{
									j = 1;
								}
								// Null and NaN aggregates are skipped. The stored minimum and
								// maximum are only widened here, never reset: for values 3, 7 and
								// 5 on an empty legend they end as 3 and 7.
								if (j == 0 && !NumberUtil.isNaN(value))
								{
									double? maximum = this.Chart.__maximum;
									if (maximum == null || maximum.GetValueOrDefault() < value.GetValueOrDefault() & (maximum.HasValue & value.HasValue))
									{
										this.Chart.__maximum = value;
									}
									double? minimum = this.Chart.__minimum;
									if (minimum == null || minimum.GetValueOrDefault() > value.GetValueOrDefault() & (minimum.HasValue & value.HasValue))
									{
										this.Chart.__minimum = value;
									}
								}
							}
						}
					}
				}
			}
		}

		protected override void InitializeAppearance(IChartPlot plot)
		{
			int i;
			// Color stops are applied only when the legend matches the type cast from
			// EmbeddedArrays.GetInt(0). The adopter is applied in every case.
			if (LegendHelper._isType(Chart, new System.Nullable<global::GrapeCity.DataVisualization.Options.LegendType>((global::GrapeCity.DataVisualization.Options.LegendType)EmbeddedArrays.GetInt(0))))
			{
				i = 0;
			}
			else
			{
				i = 1;
			}
			if (i == 0)
			{
				this._applyColor(plot);
			}
			this.ApplyLegendAdopter(plot);
		}

		/// <summary>
		/// Builds gradient stops from the legend option's gradient palette, or from the plot's base
		/// color when there is no usable palette, and passes them to ApplyScale.
		/// </summary>
		public void _applyColor(IChartPlot plot)
		{
			IGradient gradient = this.Chart._getLegendOption().gradient;
			System.Collections.Generic.List<IGradientStop> stops = new System.Collections.Generic.List<IGradientStop>();
			System.Collections.Generic.List<string> palette = (gradient != null ? 1 : 0) != 0 ? gradient.palette : null;
			int k;
			if (palette != null)
			{
				k = 0;
			}
			else
			{
				k = 1;
			}
			if (k == 0 && palette.Count > EmbeddedArrays.GetInt(0))
			{
				int index;
				// When the palette count equals EmbeddedArrays.GetInt(1), the same palette color
				// is used for two stops at positions EmbeddedArrays.GetDouble(0) and
				// EmbeddedArrays.GetDouble(1).
				if (palette.Count == EmbeddedArrays.GetInt(1))
				{
					stops = new System.Collections.Generic.List<IGradientStop>()
								{
									new ColorStop2(ArrayExtensions.Get<string>(palette, EmbeddedArrays.GetInt(0)), EmbeddedArrays.GetDouble(0)),
									new ColorStop2(ArrayExtensions.Get<string>(palette, EmbeddedArrays.GetInt(0)), EmbeddedArrays.GetDouble(1))
								};
				}
				else
				{
					// Each palette entry becomes one stop, placed at its index divided by the
					// palette count minus EmbeddedArrays.GetInt(1).
					for (index = EmbeddedArrays.GetInt(0); index < palette.Count; index += EmbeddedArrays.GetInt(1))
					{
						IGradientStop[] newStops = new IGradientStop[EmbeddedArrays.GetInt(1)];
						newStops[EmbeddedArrays.GetInt(0)] = new ColorStop2(ArrayExtensions.Get<string>(palette, index), (double)index / (double)(palette.Count - EmbeddedArrays.GetInt(1)));
						ArrayExtensions.Append<IGradientStop>(stops, newStops);
					}
				}
			}
			else
			{
				// Both stops use the same base color, so the gradient is a single flat color. That
				// color may be null when the iterator yields no ChartColor.
				stops = new System.Collections.Generic.List<IGradientStop>()
				{
								new ColorStop2(this.GetBaseColor(plot), EmbeddedArrays.GetDouble(0)),
								new ColorStop2(this.GetBaseColor(plot), EmbeddedArrays.GetDouble(1))
				};
			}
			ApplyScale(stops, gradient);
		}

		/// <summary>
		/// Advances the color iterator past entries that are not ChartColor and returns the first
		/// ChartColor's value. It returns null once the iterator returns null.
		/// </summary>
		private string GetBaseColor(IChartPlot plot)
		{
			IColorIterator iterator = GetColorIterator(plot);
			IColor color = iterator.Next(EmbeddedArrays.GetInt(1) != 0);
			while ((color != null ? 1 : 0) != 0)
			{
				int d;
				if (color is ChartColor)
				{
					d = 0;
				}
				else
				{
					d = 1;
				}
				if (d == 0)
				{
					return ((ChartColor)color).color;
				}
				else
				{
					color = iterator.Next(EmbeddedArrays.GetInt(1) != 0);
				}
			}
			return null;
		}

		/// <summary>
		/// Needs __minimum and __maximum from InitializeDataPoints. It overwrites them with the
		/// scale's nice bounds and stores the ticks on the legend.
		/// </summary>
		private void ApplyScale(List<IGradientStop> stops, IGradient gradient)
		{
			ILinearScaleValue scale = new LinearScale(LinearAxisScalePolicy2._yLinearAxisScalePolicy, null);
			scale._setDomain(new System.Collections.Generic.List<System.Nullable<double>>()
				{
					this.Chart.__minimum,
					this.Chart.__maximum
				});
			List<double> range = new List<double>
				{
					EmbeddedArrays.GetDouble(0)
				};
			scale._setRange(range);
			if (gradient != null)
			{
				double? unit = gradient.unit;
				int e;
				if (unit != null)
				{
					e = 0;
				}
				else
				{
					e = 1;
				}
				if (e == 0)
				{
					// A gradient unit, when set, becomes the scale's major unit and so controls
					// the tick spacing.
					scale._setMajorUnit(gradient.unit);
				}
			}
			this.Chart.__maximum = new System.Nullable<double>(scale.niceMax());
			this.Chart.__minimum = new System.Nullable<double>(scale.niceMin());
			List<double> ticks = scale.ticks();
			this.Chart.__ticks = ticks;
			// The legend scale's domain starts at the first tick. Its upper bound is set to the
			// last tick only when there is more than one tick, so a single tick leaves the upper
			// bound empty.
			if (ticks.Count == EmbeddedArrays.GetInt(1))
			{
				this.Chart._linearScale()._updateDomain(new System.Nullable<double>(ArrayExtensions.Get<double>(ticks, EmbeddedArrays.GetInt(0))), new double?());
			}
			else
			{
				if (ticks.Count > EmbeddedArrays.GetInt(1))
				{
					this.Chart._linearScale()._updateDomain(new System.Nullable<double>(ArrayExtensions.Get<double>(ticks, EmbeddedArrays.GetInt(0))), new System.Nullable<double>(ArrayExtensions.Get<double>(ticks, ticks.Count - EmbeddedArrays.GetInt(1))));
				}
			}
			this.Chart._linearScale()._updateRange(stops);
		}

		/// <summary>
		/// Returns null unless the definition at index EmbeddedArrays.GetInt(0) is a number
		/// encoding and the point has an aggregated value. It relies on the legend scale that
		/// ApplyScale prepared.
		/// </summary>
		public IColor _getColorByPoint(IPointView2 pointView)
		{
			if (ArrayExtensions.Get<IAggregateFieldLegendEncoding>(this.Definitions, EmbeddedArrays.GetInt(0)) is IAggregateNumberFieldLegendEncoding)
			{
				IAggregateNumberFieldLegendEncoding encoding = ArrayExtensions.Get<IAggregateFieldLegendEncoding>(this.Definitions, EmbeddedArrays.GetInt(0)) as IAggregateNumberFieldLegendEncoding;
				System.Nullable<double> value = (System.Nullable<double>)pointView._getAggregateValue(encoding._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), (System.Nullable<global::GrapeCity.DataVisualization.Options.Aggregate>)encoding._getAggregateFieldLegendEncodingDefinition()._aggregate);
				if (value.HasValue)
				{
					return new ChartColor(this.Chart._linearScale()._scaleValue((double)value.Value).color);
				}
			}
			return null;
		}
	}
}
