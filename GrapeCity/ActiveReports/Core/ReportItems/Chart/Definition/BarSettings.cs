using GrapeCity.ActiveReports.PageReportModel.Validation;
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Type that describes the parameters for the chart bars.
    /// </summary>
    public class BarSettings
    {
        private double? _bottomWidth;
        private double? _neckHeight;
        private double? _overlap;
        private double? _topWidth;
        private double? _width;
  
        /// <summary>
        /// Gets or sets the width of the bottom of the bars relative to the width of the bars.
        /// Available when used with funnel chart.
        /// </summary>
        public double? BottomWidth
        {
            get => _bottomWidth;
            set
            {
                if (value.HasValue)
                {
                    ValidationUtils.ValidateDouble(value.Value, 0, 1);
                    // Stored rounded to two decimals after validation, so 0.456 is read back as
                    // 0.46.
                    _bottomWidth = Math.Round(value.Value, 2);
                }
                else
                {
                    _bottomWidth = value;
                }
            }
        }

        /// <summary>
        /// Gets or sets the height of the narrow part of the bars relative to the height of the plot.
        /// Available when used with funnel chart.
        /// </summary>
        public double? NeckHeight
        {
            get => _neckHeight;
            set
            {
                if (value.HasValue)
                {
                    ValidationUtils.ValidateDouble(value.Value, 0, 1);
                    _neckHeight = Math.Round(value.Value, 2);
                }
                else
                {
                    _neckHeight = value;
                }
            }
        }

        /// <summary>
        /// Gets or sets a value that indicates the degree of overlapping bar chart bars.
        /// </summary>
        /// <remarks>
        /// The parameter value must be in the range from -1 to 1.
        /// Use negative values so that the bars of the chart do not overlap each other.
        /// </remarks>
        public double? Overlap
        {
            get => _overlap;
            set
            {
                if (value.HasValue)
                {
                    // The only setting here allowed to go negative, from -1 to 1; stored rounded
                    // to two decimals.
                    ValidationUtils.ValidateDouble(value.Value, -1, 1);
                    _overlap = Math.Round(value.Value, 2);
                }
                else
                {
                    _overlap = value;
                }
            }
        }

        /// <summary>
        /// Gets or sets the width of the top of the bars relative to the width of the bars.
        /// Available when used with funnel chart.
        /// </summary>        
        public double? TopWidth
        {
            get => _topWidth;
            set
            {
                if (value.HasValue)
                {
                    ValidationUtils.ValidateDouble(value.Value, 0, 1);
                    _topWidth = Math.Round(value.Value, 2);
                }
                else
                {
                    _topWidth = value;
                }
            }
        }

        /// <summary>
        /// Gets or sets the width of the bars, relative to the distance between categories.
        /// </summary>
        public double? Width
        {
            get => _width;
            set
            {
                if (value.HasValue)
                {
                    ValidationUtils.ValidateDouble(value.Value, 0, 1);
                    // Validated in 0 to 1, then rounded to two decimals like the other bar
                    // settings.
                    _width = Math.Round(value.Value, 2);
                }
                else
                {
                    _width = value;
                }
            }
        }
    }
}
