/*
 * Converts a report chart legend definition into a legend options object for the chart
 * visualization library. GetLegendOption is the entry point: it maps the hidden flag, position and
 * orientation through the private switch helpers and builds text styles, padding and a fill/border
 * style via GetLegendStyle. Only Size legends also get range entries from GetLegendRangeOptions.
 * The hasParent flag is not read here; it is passed through to the line-style helper.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
    using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
    using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
    using GrapeCity.DataVisualization.Chart;
    using GrapeCity.DataVisualization.Options;
    using System;
    using System.Collections.Generic;
    using System.Linq;

    using LegendPosition = GrapeCity.DataVisualization.Options.LegendPosition;
    using LegendType = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.LegendType;
    using Orientation = GrapeCity.DataVisualization.Chart.Orientation;

    internal static class LegendBuilder
    {
        /// <summary>
        /// Any orientation other than Horizontal or Vertical throws ArgumentOutOfRangeException
        /// instead of producing a value, so an unexpected definition value stops legend building.
        /// </summary>
        private static Orientation? LegendOrientationToOption(Definition.Orientation legendOrientation)
        {
            Orientation option;
            switch (legendOrientation)
            {
                case Definition.Orientation.Horizontal:
                    option = Orientation.Horizontal;
                    break;
                case Definition.Orientation.Vertical:
                    option = Orientation.Vertical;
                    break;
                default:
                    throw new ArgumentOutOfRangeException(nameof(legendOrientation), legendOrientation, null);
            }

            return option;
        }

        /// <summary>
        /// Unlike orientation, an unrecognised position does not throw; it falls back to None, the
        /// same value GetLegendOption uses for a hidden legend.
        /// </summary>
        private static LegendPosition LegendPositionToOption(Definition.Position legendPosition)
        {
            switch (legendPosition)
            {
                case Definition.Position.Bottom:
                    return LegendPosition.Bottom;
                case Definition.Position.Left:
                    return LegendPosition.Left;
                case Definition.Position.Right:
                    return LegendPosition.Right;
                case Definition.Position.Top:
                    return LegendPosition.Top;
                default:
                    return LegendPosition.None;
            }
        }

        public static ILegendOptions GetLegendOption(ILegendSeries legend, bool hasParent)
        {
            // A hidden legend gets position None whatever its Position is. The icon color is
            // forwarded only for Shape and Size legends; other types pass null, so GetLegendStyle
            // leaves iconColor unset. The type is converted by enum name, so each definition
            // LegendType name must also exist in the library enum. Size legends label ranges as
            // "{from:g}-{to:g}", and every other type uses "{value:g}". A missing or NaN MaxHeight
            // or MaxWidth leaves that limit null; otherwise the number is a percentage, so 30
            // becomes 30 percent. A null title becomes an empty string.
            var legendOption = new LegendOptions
            {
                gradient = new ColorScaleOptions
                {
                    enabled = false
                },
                position = legend.Hidden
                    ? LegendPosition.None
                    : LegendPositionToOption(legend.Position),
                orientation = LegendOrientationToOption(legend.Orientation),
                textStyle = TextStyleFactory.GetTextStyle(legend.TextStyle),
                titleStyle = TextStyleFactory.GetTextStyle(legend.TitleStyle),
                style = GetLegendStyle(
                    legend.Style,
                    hasParent,
                    legend.Type == LegendType.Shape ||
                    legend.Type == LegendType.Size ? legend.IconColor : null),
                padding = PaddingFactory.GetPaddings(legend.Style),
                title = string.IsNullOrEmpty(legend.Title) ? string.Empty : legend.Title,
                type = ChartUtility.ParseEnum<GrapeCity.DataVisualization.Options.LegendType>(legend.Type.ToString()),
                template = legend.Type == LegendType.Size ? "{from:g}-{to:g}" : "{value:g}",
                maxHeight = !legend.MaxHeight.HasValue || double.IsNaN(legend.MaxHeight.Value) ?
                    null :
                    ChartUtility.CreateValueOption(legend.MaxHeight.Value, ValueOptionType.Percentage),
                maxWidth = !legend.MaxWidth.HasValue || double.IsNaN(legend.MaxWidth.Value) ?
                    null :
                    ChartUtility.CreateValueOption(legend.MaxWidth.Value, ValueOptionType.Percentage),
            };
            // Ranges only make sense for Size legends; for every other type the ranges property
            // keeps its default.
            if (legend.Type == LegendType.Size)
            {
                legendOption.ranges = GetLegendRangeOptions(legend.RangeOptions);
            }

            return legendOption;
        }

        /// <summary>
        /// A null or empty collection gives null rather than an empty list. Each range becomes one
        /// entry whose Offset is the range's upper bound To, and empty titles become null. For
        /// example, ranges with To 10 and To 20 give two entries with offsets 10 and 20.
        /// </summary>
        private static List<ILegendRange> GetLegendRangeOptions(IItemCollection<ILegendRangeOption> rangeOptions)
        {
            if (rangeOptions == null || rangeOptions.Count == 0)
            {
                return null;
            }

            return rangeOptions.Select(option => new ChartTitleOptions { Offset = option.To, title = string.IsNullOrEmpty(option.Title) ? null : option.Title }).ToList<ILegendRange>();
        }

        /// <summary>
        /// The border comes from LineStyleHelper, with "Black" as its default color and hasParent
        /// passed through. The fill uses the background color, and iconColor is set only when a
        /// non-empty color string was given.
        /// </summary>
        private static LegendStyleOption GetLegendStyle(IStyle style, bool hasParent, string iconColor = null)
        {
            var strokeOption = LineStyleHelper.GetLineStyle(style, hasParent, "Black");
            return new IconColorOptions
            {
                iconColor = string.IsNullOrEmpty(iconColor) ? null : ChartUtility.CreateColorOption(iconColor),
                fill = ChartUtility.CreateColorOption(style.BackgroundColor),
                stroke = strokeOption.stroke,
                strokeDasharray = strokeOption.strokeDasharray,
                strokeWidth = strokeOption.strokeWidth
            };
        }
    }
}
