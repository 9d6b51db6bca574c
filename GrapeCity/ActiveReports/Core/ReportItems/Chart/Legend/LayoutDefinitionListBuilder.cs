/*
 * Turns a list of plot configurations into plot-area definitions by grouping consecutive
 * configurations that share a layout type, then asking the default layout builder registry for one
 * definition per group. A configuration without a layout joins the current group, and a change of
 * layout type closes the group and opens a new one. When no group forms, a single
 * DefaultChartLayout with no plots is returned, so callers always get at least one definition.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LayoutDefinitionListBuilder
	{
		public List<IPlotAreaDefinition> _buildLayoutDefinitions(ILayoutDefinition layoutDefinition, List<PlotConfig3> plotConfigs, List<IAxis2> axes)
		{
			List<LayoutGroup> list = new List<LayoutGroup>();
			LayoutGroup group = new LayoutGroup(null, new List<PlotConfig3>());
			// Example: configs B(type x), C(x), D(y) and E(no layout) give groups {B, C} with x
			// and {D, E} with y; null configs are skipped.
			List<PlotConfig3>.Enumerator enumerator = plotConfigs.GetEnumerator();
			while (enumerator.MoveNext())
			{
				PlotConfig3 current = enumerator.Current;
				if (current == null)
				{
					continue;
				}
				ITypedField layout = (current.encodings != null) ? current.encodings.layout : null;
				if (layout == null)
				{
					// A leading configuration without a layout gives the group a default
					// ChartTypeOptions layout, and later layout types are compared against that.
					if (group.Layout == null)
					{
						group.Layout = new ChartTypeOptions(default(JsonElement?), default(bool?));
					}
					List<PlotConfig3> items = group.LayoutItems;
					PlotConfig3[] array = new PlotConfig3[1];
					array[0] = current;
					ArrayExtensions.Append<PlotConfig3>(items, array);
				}
				else
				{
					if (group.Layout == null)
					{
						group.Layout = layout;
						List<PlotConfig3> items2 = group.LayoutItems;
						PlotConfig3[] array2 = new PlotConfig3[1];
						array2[0] = current;
						ArrayExtensions.Append<PlotConfig3>(items2, array2);
					}
					else
					{
						if (!(group.Layout.type != layout.type))
						{
							List<PlotConfig3> items3 = group.LayoutItems;
							PlotConfig3[] array3 = new PlotConfig3[1];
							array3[0] = current;
							ArrayExtensions.Append<PlotConfig3>(items3, array3);
						}
						else
						{
							ArrayExtensions.Append<LayoutGroup>(list, new LayoutGroup[]
							{
								group
							});
							group = new LayoutGroup(layout, new List<PlotConfig3>());
							List<PlotConfig3> items4 = group.LayoutItems;
							PlotConfig3[] array4 = new PlotConfig3[1];
							array4[0] = current;
							ArrayExtensions.Append<PlotConfig3>(items4, array4);
						}
					}
				}
			}
			// Layout stays null only when no configuration was added, so an empty or all-null
			// input produces no group.
			if (group.Layout != null)
			{
				ArrayExtensions.Append<LayoutGroup>(list, new LayoutGroup[]
				{
					group
				});
			}
			List<IPlotAreaDefinition> list2 = new List<IPlotAreaDefinition>();
			List<LayoutGroup>.Enumerator enumerator2 = list.GetEnumerator();
			while (enumerator2.MoveNext())
			{
				LayoutGroup current2 = enumerator2.Current;
				List<IPlugin> plugins = new List<IPlugin>();
				List<IPlotAreaDefinition> definitions = list2;
				IPlotAreaDefinition[] array5 = new IPlotAreaDefinition[1];
				array5[0] = LayoutBuilderRegistry._defaultBuildInLayoutBuilders()._layoutDefinition(layoutDefinition, current2.Layout, current2.LayoutItems, axes, plugins);
				ArrayExtensions.Append<IPlotAreaDefinition>(definitions, array5);
			}
			// Fallback for empty input: a default layout with no plot configurations and the given
			// axes.
			if (list2.Count <= 0)
			{
				List<PlotConfig3> emptyPlotConfigs = new List<PlotConfig3>();
				List<IPlotAreaDefinition> definitions2 = list2;
				IPlotAreaDefinition[] array6 = new IPlotAreaDefinition[1];
				array6[0] = new DefaultChartLayout(layoutDefinition, emptyPlotConfigs, axes, null);
				ArrayExtensions.Append<IPlotAreaDefinition>(definitions2, array6);
			}
			return list2;
		}

		public LayoutDefinitionListBuilder()
		{
		}

		/// <summary>
		/// Shared instance; the builder keeps no state between calls.
		/// </summary>
		public static readonly LayoutDefinitionListBuilder __layoutDefinitionListBuilder = new LayoutDefinitionListBuilder();
	}
}
