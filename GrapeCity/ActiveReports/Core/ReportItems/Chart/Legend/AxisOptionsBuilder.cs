/*
 * Turns the report's render-component axis descriptions into data-visualization axis options.
 * GetChartAxisOptions sends each axis, with only the plots whose names that axis lists, to
 * GetAxisOption. GetAxisOption copies the scale, style, tick and grid settings, adds the
 * label-layout plugins and decides where labels go. FromAxisSizeToOption then sets the width and
 * height limits as percentages. The private helpers convert format strings, units, text styles and
 * label overflow modes, and no state is shared apart from the two plugin-name fields.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.DataVisualization.Options;
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class AxisOptionsBuilder
	{
		/// <summary>
		/// Name given to the AxisLabelLayoutPolicy plugin that is added for X-axis labels not in
		/// Rotate mode.
		/// </summary>
		public static string ExcelLayoutPLuginName = "Excel";
		/// <summary>
		/// Name given to the TickLabelLayout plugin that is added when rotated labels take more
		/// than one row.
		/// </summary>
		public static string MultiRowTickLabelLayoutPluginName = "MultiRowTickLabelLayoutPlugin";
		
		#region axis
		public static List<IAxis2> GetChartAxisOptions(IEnumerable<RenderComponent.IAxis> axes, IEnumerable<RenderComponent.IPlot> plots, bool animationEnabled)
		{
			return new List<IAxis2>(axes.Select(a =>
			{
				// When plots is null, the null-conditional chain passes null, and GetAxisOption
				// treats that as if every plot swaps axes.
				var axisOption = GetAxisOption(a, plots?.Where(p => a.Plots.Contains(p.Name))?.ToArray(), animationEnabled);
				FromAxisSizeToOption(axisOption, a);
				return axisOption;
			}));
		}

		private static AxisOption GetAxisOption(RenderComponent.IAxis axis, RenderComponent.IPlot[] plots, bool animationEnabled)
		{
			// A bound that is null or prints as an empty string stays unset (null) instead of
			// being converted.
			var max = (axis.Max == null || string.IsNullOrEmpty(axis.Max.ToString())) ? (double?)null : axis.Max.ConvertToDouble();
			var min = (axis.Min == null || string.IsNullOrEmpty(axis.Min.ToString())) ? (double?)null : axis.Min.ConvertToDouble();
			// Lifted comparison with a null side is false, so this only fires when both bounds are
			// set; for example min 10 and max 5 clears both.
			if (min > max)
			{
				max = null;
				min = null;
			}

			// Tick sizes in twips are divided by 15, the twips in one pixel at 96 dpi, so 144
			// twips becomes 9.6. A Percentage scale becomes a Linear scale with the percentage
			// flag set.
			var axisOption = new AxisOption()
			{
				axisLine = axis.AxisLine,
				format = GetValueFormat(axis.Format),
				reversed = axis.Reversed,
				logBase = axis.LogBase,
				labelAngle = new List<double?> { Convert.ToDouble(axis.LabelAngle) },
				labelStyle = GetTextStyle(axis.LabelStyle),
				lineStyle = axis.LineStyle.GetLineStyle(animationEnabled),
				majorGrid = axis.MajorGrid,
				majorGridStyle = axis.MajorGridStyle.GetLineStyle(animationEnabled),
				majorTickSize = axis.MajorTickSize.ToTwips() / 15f,
				majorTickStyle = axis.MajorTickStyle.GetLineStyle(animationEnabled),
				majorTicks = axis.MajorTicks.ToString().ParseEnum<GrapeCity.DataVisualization.Options.TickMark>(),
				majorUnit = axis.MajorUnit != null ?  GetMajorUnitValueOption(axis.MajorUnit.ConvertToNullableDouble()) : null,
				max = max != null ? max.Value.CreateValueOption(ValueOptionType.Number) : null,
				min = min != null ? min.Value.CreateValueOption(ValueOptionType.Number) : null,
				minorGrid = axis.MinorGrid,
				minorGridStyle = axis.MinorGridStyle.GetLineStyle(animationEnabled),
				minorTickSize = axis.MinorTickSize.ToTwips() / 15f,
				minorTickStyle = axis.MinorTickStyle.GetLineStyle(animationEnabled),
				minorTicks = axis.MinorTicks.ToString().ParseEnum<GrapeCity.DataVisualization.Options.TickMark>(),
				minorUnit = axis.MinorUnit != null ?  GetMajorUnitValueOption(axis.MinorUnit.ConvertToNullableDouble()) : null,
				origin = axis.Origin.ConvertToNullableDouble(),
				overlappingLabels = (GrapeCity.DataVisualization.Options.OverlappingLabels)axis.OverlappingLabels,
				plots = new List<string>(axis.Plots),
				position = axis.Position.ToString().ParseEnum<GrapeCity.DataVisualization.Options.AxisPosition>(),
				percentage = axis.Scale == Definition.ValueScaleType.Percentage,
				scale = axis.Scale == Definition.ValueScaleType.Percentage ? new ValueScaleOptions { Type = GrapeCity.DataVisualization.Options.ValueScaleType.Linear } : new ValueScaleOptions { Type = axis.Scale.ToString().ParseEnum<GrapeCity.DataVisualization.Options.ValueScaleType>() },
				title = axis.Title ?? String.Empty,
				titleStyle = GetTextStyle(axis.TitleStyle),
				type = axis.Type.ToString().ParseEnum<GrapeCity.DataVisualization.Options.AxisType>(),
				groupGrid = GrapeCity.DataVisualization.Options.TickMark.Outside,
				groupGridStyle = axis.LineStyle.GetLineStyle(animationEnabled)
			};

			var plugins = new List<IPlugin>();
			var labelLayoutAxis = axis as ILabelLayoutAxis;
			if (labelLayoutAxis != null)
			{
				// All() is true on an empty array, and a null array falls back to true, so in both
				// cases the axes count as swapped.
				var swapAxes = plots?.All(p => p.Config.SwapAxes) ?? true;
				// Because && binds tighter than ||, this picks the X axis when axes are not
				// swapped, or the Y axis when they are.
				if (axis.Type == Definition.AxisType.X && !swapAxes || axis.Type == Definition.AxisType.Y && swapAxes)
				{
					// Multi-row tick labels need more than one label row and Rotate layout; the
					// row count goes to the plugin as its argument.
					if (axis.LabelRowCount > 1 && labelLayoutAxis.LabelLayout == Definition.LabelLayoutMode.Rotate)
					{
						plugins.Add(new ChartPluginOptions { type = "TickLabelLayout", name = MultiRowTickLabelLayoutPluginName, arguments = new RowOptions { row = axis.LabelRowCount } });
					}
				}
				// This tests the X axis whatever the swap state. Any layout except Rotate drops
				// the label angle and uses overflow styling instead.
				if (axis.Type == Definition.AxisType.X && labelLayoutAxis.LabelLayout != Definition.LabelLayoutMode.Rotate)
				{
					axisOption.labelAngle = null;
					axisOption.textStyle = GetAxisLabelLayout(labelLayoutAxis.LabelLayout);
					plugins.Add(new ChartPluginOptions { name = ExcelLayoutPLuginName, type = "AxisLabelLayoutPolicy" });
				}
			}
			// Set even when no plugin was added, so the option always carries a list, which may be
			// empty.
			axisOption.plugins = plugins;

			// Default leaves dateMode unset, so only explicit modes are passed on.
			if (axis.DateMode != Definition.DateMode.Default)
			{
				axisOption.dateMode = axis.DateMode.ToString().ParseEnum<GrapeCity.DataVisualization.Options.DateMode>();
			}
			// Hidden labels map to None. Visible labels with an origin leave labels null.
			// Otherwise labels follow the axis position.
			if (!axis.Labels)
			{
				axisOption.labels = GrapeCity.DataVisualization.Options.AxisPosition.None;
			}
			else if (axis.Labels && axisOption.origin != null)
			{
				axisOption.labels = null;
			}
			else
			{
				axisOption.labels = axis.Position.ToString().ParseEnum<GrapeCity.DataVisualization.Options.AxisPosition>();
			}
			return axisOption;
		}

		private static void FromAxisSizeToOption(AxisOption axisOption, RenderComponent.IAxis axis)
		{
			// Each size is a nullable double. Null or NaN leaves the option null, and any other
			// value becomes a percentage option.
			axisOption.width = axis.Width == null || double.IsNaN(axis.Width.Value) ? null : axis.Width.Value.CreateValueOption(ValueOptionType.Percentage);
			axisOption.maxWidth = axis.MaxWidth == null || double.IsNaN(axis.MaxWidth.Value) ? null : axis.MaxWidth.Value.CreateValueOption(ValueOptionType.Percentage);
			axisOption.height = axis.Height == null || double.IsNaN(axis.Height.Value) ? null : axis.Height.Value.CreateValueOption(ValueOptionType.Percentage);
			axisOption.maxHeight = axis.MaxHeight == null || double.IsNaN(axis.MaxHeight.Value) ? null : axis.MaxHeight.Value.CreateValueOption(ValueOptionType.Percentage);
		}
		private static IValueFormat GetValueFormat(string type)
		{
			// A null format string falls back to "g".
			return new NamedValueOption { value = type ?? "g" };
		}
		private static IAxisUnit GetMajorUnitValueOption(double? value)
		{
			// Also used for the minor unit. Zero gives no unit, while a null value is not equal to
			// 0 and so produces an option whose value is null.
			if (value == 0)
			{
				return null;
			}
			return new DateAxisOptions { value = value };
		}
		private static PaddingOptions GetTextStyle(IStyle textStyle)
		{
			// Merges the basic text style with the paddings and text decoration read separately
			// from the same style.
			var style = textStyle.GetTextStyle();
			return new PaddingOptions { color = style.color, fontFamily = style.fontFamily, fontSize = style.fontSize, fontStyle = style.fontStyle, fontWeight = style.fontWeight, padding = textStyle.GetPaddings(), textDecoration = textStyle.GetTextDecorationOption(), writingMode = style.writingMode };
		}
		private static TextStyleOption2 GetAxisLabelLayout(Definition.LabelLayoutMode mode)
		{
			// Only Clip, Ellipsis and Wrap set an overflow; any other mode returns an empty style.
			if (Definition.LabelLayoutMode.Clip == mode)
			{
				return new TextStyleOption2 { overflow = TextOverflow.Clip };
			}
			else if (Definition.LabelLayoutMode.Ellipsis == mode)
			{
				return new TextStyleOption2 { overflow = TextOverflow.Ellipsis };
			}
			else if (Definition.LabelLayoutMode.Wrap == mode)
			{
				return new TextStyleOption2 { overflow = TextOverflow.Wrap };
			}
			return new TextStyleOption2();
		}
		#endregion
	}
}
