using System;
using System.Security.Permissions;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;
using Expr = GrapeCity.ActiveReports.PageReportModel.Expr;
using ExpressionInfo = GrapeCity.Enterprise.Data.Expressions.ExpressionInfo;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Defines an overlay properties.
    /// </summary>
    public class Overlay
    {
        /// <summary>
        /// Period starts at 2; the forecast periods start at 0.
        /// </summary>
        private int _period = 2;
        private OverlayType _type;
        private int _bwdPeriod;
        private int _fwdPeriod;

        /// <summary>
        /// Gets or sets the name of the Chart element.
        /// </summary>
        public string Name { get; set; } = "";

        /// <summary>
        /// The aggregate type for the ReferenceLine.
        /// </summary>
        public ReferenceLineAggregateType AggregateType { get; set; } = ReferenceLineAggregateType.Average;

        /// <summary>
        /// The overlay style.
        /// </summary>
        public Style Style { get; set; } = new Style();

        /// <summary>
        /// The field this overlay is bound to.
        /// Chosen from the list of the series names from the current Plot.
        /// </summary>
        public string Field { get; set; } = string.Empty;

        /// <summary>
        /// The legend item title of the Overlay.
        /// </summary>
        public ExpressionInfo LegendLabel { get; set; } = ExpressionInfo.EmptyString;

        /// <summary>
        /// Specifies which axis to use for this overlay.
        /// </summary>
        public AxisType Axis { get; set; } = AxisType.Y;

        /// <summary>
        /// Specifies the order of the overlay in the UI.
        /// </summary>
        public int Order { get; set; } = 2;

        /// <summary>
        /// The type of the overlay to be used.
        /// </summary>
        public OverlayType Type
        {
            get => _type;
            set
            {
                // Setting the type also resets Order: a Fourier trendline gets 1 and every other
                // type gets 2, overwriting any Order set before.
                _type = value;
                Order = _type == OverlayType.FourierTrendline ? 1 : 2;
            }
        }

        /// <summary>
        /// Specifies the display type of the overlay.
        /// </summary>
        public DisplayType Display { get; set; }

        /// <summary>
        /// Specifies the level of granularity for displaying
        /// the overlay.
        /// </summary>
        public DetailLevel DetailLevel { get; set; }

        /// <summary>
        /// <para>An expression that specifies the threshold value for overlays <see cref="OverlayType.Threshold"/> overlay type </para>
        /// <para>or the reference value for overlays <see cref="OverlayType.Reference"/> overlay type </para>
        /// </summary>
        public ExpressionInfo Value { get; set; }
        /// <summary>
        /// Start point for the reference line
        /// </summary>
        public double Start { get; set; }

        /// <summary>
        /// End point for the reference line
        /// </summary>
        public double End { get; set; }

        /// <summary>
        /// The number of periods for the current overlay.
        /// </summary>
        /// <exception cref="T:System.ArgumentOutOfRangeException">Setter: The period is less than zero</exception>
        public int Period
        {
            get => _period; 
            set
            {
                // Zero is accepted; only negative periods throw.
                if (value < 0)
                    throw new ArgumentOutOfRangeException(string.Format(Resources.PositiveValueRequiredMessage));
                _period = value;
            }
        }

        /// <summary>
        /// The number of forecast periods to use when calculating
        /// the overlay using the future points.
        /// </summary>
        /// <exception cref="T:System.ArgumentOutOfRangeException">Setter: The period is less than zero</exception>
        public int ForwardForecastPeriod {
            get => _fwdPeriod; 
            set
            {
                // Zero means no forward forecast periods; negative values throw.
                if (value < 0)
                    throw new ArgumentOutOfRangeException(string.Format(Resources.PositiveValueRequiredMessage));
                _fwdPeriod = value;
            }
        }
        /// <summary>
        /// The number of forecast periods to use when calculating
        /// the overlay using the past points.
        /// </summary>
        /// <exception cref="T:System.ArgumentOutOfRangeException">Setter: The period is less than zero</exception>
        public int BackwardForecastPeriod {
            get => _bwdPeriod; 
            set
            {
                // Zero means no backward forecast periods; negative values throw.
                if (value < 0)
                    throw new ArgumentOutOfRangeException(string.Format(Resources.PositiveValueRequiredMessage));
                _bwdPeriod = value;
            }
        }

        /// <summary>
        /// The start point of the regression trend line. 
        /// The default intercept is calculated from the data by the plot engine.
        /// </summary>
        public double? Intercept { get; set; }
    }
}
