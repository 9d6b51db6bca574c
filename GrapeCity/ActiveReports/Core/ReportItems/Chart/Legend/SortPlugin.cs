/*
 * Orders legend items for single-series itemized legends. Items whose plot groups by detail at the
 * resolved legend position are first pulled together by plot definition and reinserted as blocks;
 * then the legend's sortOrder reverses the list or sorts it by title. The same object is also its
 * plugin info, named "legend" with type "Legend" and priority 2, and build returns it only for
 * legends it applies to.
 */
#pragma warning disable 108
#pragma warning disable 114
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class SortPlugin : ILegendItemSorter, IInterfaceQueryable, ILegendSorterBuilder, IPluginInfo
	{
		private string nameValue;
		private string typeValue;
		private double priorityValue;
		public SortPlugin()
		{
			name = @"legend";
			priority = 2;
			type = @"Legend";
		}
		public ILegendItemSorter build(ILegend legend)
		{
			// Returning null for other legends lets a plugin resolver move on to another sorter.
			if (((legend is IItemizedLegendDataModel) && LegendHelper._isType(legend, new System.Nullable<GrapeCity.DataVisualization.Options.LegendType> (GrapeCity.DataVisualization.Options.LegendType.SingleSeries))))
			{
				return this;
			}
			return null;
		}
		/// <summary>
		/// Example, assuming splice inserts at the index: items A(p1), B, C(p1), D(p2), E with p1
		/// and p2 grouped give groups p1 start 0 [A,C], p2 start 1 [D] and result [B,E]. p1 is
		/// reversed to [C,A] and inserted at 0 and 1, giving [C,A,B,E]. D then goes in at 1+2=3,
		/// giving [C,A,B,D,E].
		/// </summary>
		private System.Collections.Generic.List<ILegendItemView> GroupItemsByPlot(IChartPlot plot, System.Collections.Generic.List<ILegendItemView> items, ILegendOptions options)
		{
			var groups = new System.Collections.Generic.List<PlotGroup3> ();
			var result = new System.Collections.Generic.List<ILegendItemView> ();
			for (var index = 0; index < items.Count; index += 1)
			{
				var item = ArrayExtensions.Get<ILegendItemView> (items, index);
				if ((IsPlotGrouped(plot, item, options) == false))
				{
					ArrayExtensions.Append<ILegendItemView> (result, item);
				}
				else
				{
					var found = false;
					// Only the first related plot definition counts. Groups are matched by
					// reference, not by equality.
					var plotDefinition = ArrayExtensions.Get<IPlotDefinition> (item._data._relatedPlotDefinition(plot), 0);
					foreach (var group in groups)
					{
						if ((((object)(group.PlotDefinition)) == ((object)(plotDefinition))))
						{
							ArrayExtensions.Append<ILegendItemView> (group.Items, item);
							found = true;
							break;
						}
					}
					if ((found == false))
					{
						var groupItems = new System.Collections.Generic.List<ILegendItemView>(); ArrayExtensions.Append<ILegendItemView> (groupItems, item);
						ArrayExtensions.Append<PlotGroup3> (groups, new PlotGroup3 (plotDefinition, result.Count, groupItems));
					}
				}
			}
			// Groups recorded their StartIndex before any insertion, so each insert shifts later
			// groups; offset adds the count of items already inserted.
			var offset = 0;
			foreach (var group in groups)
			{
				ArrayExtensions.reverse<ILegendItemView> (group.Items);
				foreach (var groupItem in group.Items)
				{
					ArrayExtensions.splice<ILegendItemView> (result, new System.Nullable<System.Int32>( group.StartIndex + offset), new System.Nullable<System.Int32>( 0), groupItem);
					++offset;
				}
			}
			return result;
		}
		private bool IsPlotGrouped(IChartPlot plot, ILegendItemView item, ILegendOptions options)
		{
			// Items with no related plot definition, or a null first one, stay ungrouped.
			var plotDefinitions = item._data._relatedPlotDefinition(plot);
			if ((plotDefinitions.Count == 0))
			{
				return false;
			}
			var plotDefinition = ArrayExtensions.Get<IPlotDefinition> (plotDefinitions, 0);
			if ((plotDefinition != null))
			{
				return IsGroupedAtPosition(plotDefinition, ResolveLegendPosition(plot, options));
			}
			return false;
		}
		/// <summary>
		/// Checks the legend options, then the plot area legend, then the config legend, and uses
		/// Right when none sets a position.
		/// </summary>
		private GrapeCity.DataVisualization.Options.LegendPosition ResolveLegendPosition(IChartPlot plot, ILegendOptions options)
		{
			var position = options.position;
			if ((position.HasValue == false))
			{
				var plotAreaLegend = plot._getDefinition()._plotAreaOption.legend;
				if ((plotAreaLegend != null))
				{
					position = plotAreaLegend.position;
				}
			}
			if ((position.HasValue == false))
			{
				var configLegend = plot._getDefinition()._getDvConfigOption().legend;
				if ((configLegend != null))
				{
					position = configLegend.position;
				}
			}
			return (EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.LegendPosition>(position, GrapeCity.DataVisualization.Options.LegendPosition.Right));
		}
		/// <summary>
		/// Only Cartesian plots group, using the group of the first detail encoding. A swapped
		/// PieGroup with a Y detail group groups at any position. An unswapped PieGroup, BarGroup
		/// or ColumnGroup with an X detail group groups only when the legend is Left or Right; for
		/// example, a ColumnGroup at Top does not group.
		/// </summary>
		private bool IsGroupedAtPosition(IPlotDefinition plotDefinition, GrapeCity.DataVisualization.Options.LegendPosition position)
		{
			var result = false;
			var plotType = plotDefinition._getType();
			var axisMode = plotDefinition._plotConfigOption.axisMode;
			var swapAxes = plotDefinition._plotConfigOption.swapAxes;
			var details = plotDefinition._plotOption.encodings.details;
			System.Nullable<GrapeCity.DataVisualization.Options.Group> detailGroup;
			if (((details != null) && (details.Count != 0) && (ArrayExtensions.Get<IGroupSort> (details, 0) != null)))
			{
				detailGroup = ArrayExtensions.Get<IGroupSort> (details, 0).group;
			}
			else
			{
				detailGroup = default(System.Nullable<GrapeCity.DataVisualization.Options.Group>);
			}
			var group = detailGroup;
			var yGroup = GrapeCity.DataVisualization.Options.Group.Y;
			if ((axisMode == GrapeCity.DataVisualization.Options.AxisMode.Cartesian))
			{
				if ((plotType == @"PieGroup"))
				{
					// The HasValue test stops a missing detail group from matching Y through its
					// default value.
					if ((swapAxes && (group.GetValueOrDefault() == yGroup) && group.HasValue))
					{
						return true;
					}
					if (((swapAxes == false) && (group.GetValueOrDefault() == GrapeCity.DataVisualization.Options.Group.X)))
					{
						if ((position == GrapeCity.DataVisualization.Options.LegendPosition.Left))
						{
							result = true;
						}
						else
						{
							if ((position == GrapeCity.DataVisualization.Options.LegendPosition.Right))
							{
								result = true;
							}
						}
					}
				}
				else
				{
					if ((plotType == @"BarGroup"))
					{
						if (((swapAxes == false) && (group.GetValueOrDefault() == GrapeCity.DataVisualization.Options.Group.X)))
						{
							if ((position == GrapeCity.DataVisualization.Options.LegendPosition.Left))
							{
								result = true;
							}
							else
							{
								if ((position == GrapeCity.DataVisualization.Options.LegendPosition.Right))
								{
									result = true;
								}
							}
						}
					}
					else
					{
						if ((plotType == @"ColumnGroup"))
						{
							if (((swapAxes == false) && (group.GetValueOrDefault() == GrapeCity.DataVisualization.Options.Group.X)))
							{
								if ((position == GrapeCity.DataVisualization.Options.LegendPosition.Left))
								{
									result = true;
								}
								else
								{
									if ((position == GrapeCity.DataVisualization.Options.LegendPosition.Right))
									{
										result = true;
									}
								}
							}
						}
					}
				}
			}
			return result;
		}
		/// <summary>
		/// Grouping always runs first. Reversed then flips the grouped order, while Ascending and
		/// Descending re-sort the whole list by title with localeCompare; Descending negates the
		/// comparison. Any other sortOrder keeps the grouped order.
		/// </summary>
		public System.Collections.Generic.List<ILegendItemView> SortItems(IChartPlot plot, List<ILegendItemView> data, ILegendOptions options)
		{
			data = GroupItemsByPlot(plot, data, options);
			switch (options.sortOrder)
			{
				case GrapeCity.DataVisualization.Options.SortOrder.Reversed:
				{
					ArrayExtensions.reverse<ILegendItemView> (data);
					break;
				}
				case GrapeCity.DataVisualization.Options.SortOrder.Ascending:
				{
					ArrayExtensions.SortWith<ILegendItemView> (data, new System.Comparison<ILegendItemView>((ILegendItemView first, ILegendItemView second) => StringUtil.localeCompare(first._getTitle(), second._getTitle())));
					break;
				}
				case GrapeCity.DataVisualization.Options.SortOrder.Descending:
				{
					ArrayExtensions.SortWith<ILegendItemView> (data, new System.Comparison<ILegendItemView>((ILegendItemView first, ILegendItemView second) => StringUtil.localeCompare(first._getTitle(), second._getTitle()) * -1));
					break;
				}
			}
			return data;
		}
		public string name
		{
			get
			{
				return nameValue;
			}
			private set
			{
				nameValue = value;
			}
		}
		public string type
		{
			get
			{
				return typeValue;
			}
			private set
			{
				typeValue = value;
			}
		}
		public double priority
		{
			get
			{
				return priorityValue;
			}
			private set
			{
				priorityValue = value;
			}
		}
		/// <summary>
		/// Returns this object for the two filter builder interface names and null for any other
		/// name.
		/// </summary>
		public IInterfaceQueryable queryInterface(string interfaceName)
		{
			if ((interfaceName == @"ICategoryFilterBuilder"))
			{
				return this;
			}
			if ((interfaceName == @"IValueFilterBuilder"))
			{
				return this;
			}
			return null;
		}
		/// <summary>
		/// A single shared default instance.
		/// </summary>
		public static readonly SortPlugin _defaultPlugin = new SortPlugin();
	}
}
#pragma warning restore 108
#pragma warning restore 114
