/*
 * Turns a chart plot's overlays, custom labels and pointers into one flat list of styled
 * annotation options for the chart library. GetOverlayOptions walks the overlays first and sends
 * reference lines, reference bands and all remaining (trendline) types to separate builders. It
 * then appends one text annotation per custom label and two items per pointer, so the list order
 * follows that sequence. Definition enums are converted to library enums by name with Enum.Parse,
 * so matching names are required. Overlay line and fill styles come from GetOverlayStyle.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
    using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
    using GrapeCity.ActiveReports.Core.ReportItems.Chart.Rendering;
    using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
    using GrapeCity.DataVisualization.Options;
    using System;
    using System.Collections.Generic;
    using System.Linq;

    using AxisType = GrapeCity.DataVisualization.Options.AxisType;
    using OverlayDisplay = GrapeCity.DataVisualization.Options.OverlayDisplay;
    using OverlayType = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.OverlayType;

    internal static class OverlayBuilder
    {
        /// <summary>
        /// Field values that exactly match one of these tokens are passed to the library lowercased
        /// instead of being parsed as expressions; see GetOverlayField.
        /// </summary>
        private static string[] overlayPredefinedTokens = { "High", "Low", "Open", "Close", "Upper", "Lower" };

        /// <summary>
        /// A reference band becomes a plot band from Start to End. Any axis other than X is mapped
        /// to Y.
        /// </summary>
        private static IStyled GetAnnotationOption(IOverlay overlay, bool hasParent)
        {
            return new PlotBandOption
            {
                style = GetOverlayStyle(overlay, hasParent),
                display = (OverlayDisplay)Enum.Parse(typeof(OverlayDisplay), overlay.Display.ToString()),
                axis = overlay.Axis == ReportItems.Chart.Definition.AxisType.X ? AxisType.X : AxisType.Y,
                start = overlay.Start,
                end = overlay.End
            };
        }

        /// <summary>
        /// A custom label is a text annotation centred on its point, drawn in front, with no
        /// rotation. Its offset is written as "x,y" in points, so offsets that convert to 6 and 12
        /// points give "6,12".
        /// </summary>
        private static IStyled GetCustomLabelOption(ICustomLabel label)
        {
            var customLabel = new AnnotationLabelOption
            {
                type = "Text",
                display = OverlayDisplay.Front,
                angle = 0,
                pointPath = "center",
                position = AnnotationPosition.Center,
                text = label.Text,
                offset = label.OffsetX.ToPoints() + "," + label.OffsetY.ToPoints(),
                textStyle = TextStyleFactory.GetTextStyle(label.Style)
            };

            return customLabel;
        }

        /// <summary>
        /// Each pointer produces exactly two items, in this order: a cap ellipse and then a needle.
        /// Both are filled and stroked with the pointer's background color.
        /// </summary>
        private static List<IStyled> GetPointerOption(IPointer pointer)
        {
            var result = new List<IStyled>();

            // The cap is a circle, because both width and height are taken from NeedlePinWidth.
            var cap = new SizeOptions3
            {
                type = "Ellipse",
                style = new StrictCloneableOption(),
                pointPath = "center",
                position = AnnotationPosition.Center,
                width = pointer.NeedlePinWidth.ToPoints(),
                height = pointer.NeedlePinWidth.ToPoints()
            };
            cap.style.fill = ChartUtility.CreateColorOption(pointer.Style.BackgroundColor);
            cap.style.stroke = ChartUtility.CreateColorOption(pointer.Style.BackgroundColor);
            cap.display = OverlayDisplay.Front;

            result.Add(cap);

            // The needle runs from the center to End. A null End, or one whose text is empty,
            // gives "0,0"; otherwise End is appended after "0,", so End 75 gives "0,75".
            var needle = new RangeOptions2
            {
                type = "Needle",
                style = new StrictCloneableOption(),
                display = OverlayDisplay.Front,
                width = pointer.NeedleWidth.ToPoints(),
                start = "center",
                End = string.IsNullOrEmpty(pointer.End?.ToString()) ? "0,0" : "0," + pointer.End.ToString(),
            };

            needle.style.fill = ChartUtility.CreateColorOption(pointer.Style.BackgroundColor);
            needle.style.stroke = ChartUtility.CreateColorOption(pointer.Style.BackgroundColor);

            result.Add(needle);

            return result;
        }

        /// <summary>
        /// Builds a reference line on the X axis, or on Y for any other axis. The aggregate and
        /// detail level are converted by name, and the legend label is copied as-is.
        /// </summary>
        private static IStyled GetReferenceLineOption(IOverlay overlay, bool hasParent)
        {
            var option = new ReferenceLineOption
            {
                style = GetOverlayStyle(overlay, hasParent),
                display = (OverlayDisplay)Enum.Parse(typeof(OverlayDisplay), overlay.Display.ToString()),
                axis = overlay.Axis == ReportItems.Chart.Definition.AxisType.X
                    ? AxisType.X
                    : AxisType.Y,
                aggregate = (ReferenceLineAggregate)Enum.Parse(typeof(ReferenceLineAggregate), overlay.AggregateType.ToString()),
                detailLevel = (DetailLevel)Enum.Parse(typeof(DetailLevel), overlay.DetailLevel.ToString()),
                legendText = overlay.LegendLabel
            };
            // A field list is set only for a non-empty Field, and it holds a single resolved name;
            // the value is assigned in every case.
            if (!string.IsNullOrEmpty(overlay.Field))
            {
                option.field = new List<string>(1)
                {
                    GetOverlayField(overlay)
                };
            }

            option.value = overlay.Value;
            return option;
        }

        /// <summary>
        /// A predefined token such as "High" becomes "high". Any other field is parsed as an
        /// expression, and its display name is used.
        /// </summary>
        private static string GetOverlayField(IOverlay overlay)
        {
            return overlayPredefinedTokens.Contains(overlay.Field)
                ? overlay.Field.ToLower()
                : ExpressionInfoExtensions.GetDisplayName(
                    Enterprise.Data.Expressions.ExpressionInfo.FromString(overlay.Field));
        }

        /// <summary>
        /// The forecast periods are built up front, but only the Fourier, polynomial, linear,
        /// exponential, power and logarithmic trendlines use them. The moving-average and
        /// annual-total types use Period, Fourier and polynomial use Order, and polynomial, linear
        /// and exponential use Intercept.
        /// </summary>
        private static IStyled GetStatisticalOverlay(IOverlay overlay, bool hasParent)
        {
            var forecast = new PeriodRangeOption
            {
                backwardPeriod = overlay.BackwardForecastPeriod,
                forwardPeriod = overlay.ForwardForecastPeriod
            };
            // Overlay types that match no case below keep this plain Trendline, which then carries
            // only the common settings applied after the switch.
            Trendline option = new Trendline();
            switch (overlay.Type)
            {
                case OverlayType.MovingAverageTrendline:
                    option = new PeriodOptions2
                    {
                        period = overlay.Period
                    };
                    break;
                case OverlayType.CumulativeMovingAverageTrendline:
                    option = new CumulativeMovingAverageTrendlineOptions
                    {
                        period = overlay.Period
                    };
                    break;
                case OverlayType.ExponentialMovingAverageTrendline:
                    option = new TimePeriodOption
                    {
                        period = overlay.Period
                    };
                    break;
                case OverlayType.WeightedMovingAverageTrendline:
                    option = new PeriodOptions3
                    {
                        period = overlay.Period
                    };
                    break;
                case OverlayType.MovingAnnualTotalTrendline:
                    option = new PeriodOptions
                    {
                        period = overlay.Period
                    };
                    break;
                case OverlayType.FourierTrendline:
                    option = new Trendline2
                    {
                        order = overlay.Order,
                        forecast = forecast
                    };
                    break;
                case OverlayType.PolynomialTrendline:
                    option = new RegressionTrendline
                    {
                        order = overlay.Order,
                        intercept = overlay.Intercept,
                        forecast = forecast
                    };
                    break;
                case OverlayType.LinearTrendline:
                    option = new TrendlineOptions
                    {
                        intercept = overlay.Intercept,
                        forecast = forecast
                    };
                    break;
                case OverlayType.ExponentialTrendline:
                    option = new TrendlineOption
                    {
                        intercept = overlay.Intercept,
                        forecast = forecast
                    };
                    break;
                case OverlayType.PowerTrendline:
                    option = new ForecastTrendline
                    {
                        forecast = forecast,
                    };
                    break;
                case OverlayType.LogarithmicTrendline:
                    option = new ForecastOptions
                    {
                        forecast = forecast,
                    };
                    break;
            }

            // These shared settings are applied whichever concrete trendline type the switch
            // picked.
            option.style = GetOverlayStyle(overlay, hasParent);
            option.display = (OverlayDisplay)Enum.Parse(typeof(OverlayDisplay), overlay.Display.ToString());
            option.detailLevel = (DetailLevel)Enum.Parse(typeof(DetailLevel), overlay.DetailLevel.ToString());
            option.label = overlay.LegendLabel;
            if (!string.IsNullOrEmpty(overlay.Field))
            {
                option.field = new List<string>();
                option.field.Add(GetOverlayField(overlay));
            }

            return option;
        }

        /// <summary>
        /// Each overlay adds at most one item, each custom label adds one, and each pointer adds
        /// two. Overlays skipped for a missing field simply produce nothing.
        /// </summary>
        public static List<IStyled> GetOverlayOptions(IPlotConfig plotConfig, bool hasParent)
        {
            List<IStyled> overlayOptions = new List<IStyled>();
            foreach (var overlay in plotConfig.Overlays)
            {
                switch (overlay.Type)
                {
                    case OverlayType.ReferenceLine:
                        {
                            // This check is for null only, so an empty Field still adds a
                            // reference line; GetReferenceLineOption then leaves its field list
                            // unset.
                            if (overlay.Field == null)
                            {
                                break;
                            }

                            overlayOptions.Add(GetReferenceLineOption(overlay, hasParent));
                            break;
                        }

                    // Bands do not depend on a field, so they are always added.
                    case OverlayType.ReferenceBand:
                        overlayOptions.Add(GetAnnotationOption(overlay, hasParent));
                        break;

                    // Every other overlay type is treated as a statistical trendline and is added
                    // only when it names a field.
                    default:
                        if (overlay.Field != null)
                        {
                            overlayOptions.Add(GetStatisticalOverlay(overlay, hasParent));
                        }

                        break;
                }
            }

            // Custom labels come after all overlays, and pointers come last.
            foreach (var customLabel in plotConfig.CustomLabels)
            {
                overlayOptions.Add(GetCustomLabelOption(customLabel));
            }

            foreach (var pointer in plotConfig.Pointers)
            {
                overlayOptions.AddRange(GetPointerOption(pointer));
            }

            return overlayOptions;
        }

        /// <summary>
        /// Uses the same black default line style as the legend border and adds a fill from the
        /// overlay's background color.
        /// </summary>
        private static StyleOption GetOverlayStyle(IOverlay overlay, bool hasParent)
        {
            var overlayStyle =
                LineStyleHelper.GetLineStyle(overlay.Style, hasParent, "Black");
            overlayStyle.Fill = ChartUtility.CreateColorOption(overlay.Style.BackgroundColor);
            return overlayStyle;
        }
    }
}
