using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.PageReportModel.Validation;
using GrapeCity.Enterprise.Data.Expressions;
using System.Collections.ObjectModel;
using System.ComponentModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Represents an axis.
    /// </summary>
    public class Axis
    {
        private ExpressionInfo _majorUnit;
        private ExpressionInfo _minorUnit;
        private double? _maxWidth = 1;
        private double? _width;
        private double? _maxHeight = 1;
        private double? _height;

        /// <summary>
        /// Creates new instance of the Axis class.
        /// </summary>
        public Axis()
        {
            // Sets font, padding and line defaults; the axis line is Solid by default while grids
            // and ticks default to None.
            LabelStyle.FontSize = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartDefaults2.DefaultFontSize;
            LineStyle.BorderStyle.Default = (ExpressionInfo)"Solid";
            LineStyle.BorderWidth.Default = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartDefaults2.DefaultLineWidth;
            MajorGridStyle.BorderStyle.Default = (ExpressionInfo)"None";
            MajorGridStyle.BorderWidth.Default = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartDefaults2.DefaultLineWidth;
            MajorTickStyle.BorderStyle.Default = (ExpressionInfo)"None";
            MajorTickStyle.BorderWidth.Default = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartDefaults2.DefaultLineWidth;
            MinorGridStyle.BorderStyle.Default = (ExpressionInfo)"None";
            MinorGridStyle.BorderWidth.Default = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartDefaults2.DefaultLineWidth;
            MinorTickStyle.BorderStyle.Default = (ExpressionInfo)"None";
            MinorTickStyle.BorderWidth.Default = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartDefaults2.DefaultLineWidth;
            TitleStyle.FontSize = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartDefaults2.DefaultFontSize;
            ChartStyleHelper.SetPaddings(TitleStyle, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartDefaults2.DefaultPadding);
        }

        /// <summary>
        /// Gets or sets a value that indicates whether to show the axis line.
        /// </summary>
        public bool AxisLine { get; set; } = true;

        /// <summary>
        /// Gets or sets the number format.
        /// </summary>
        [DefaultValue(typeof(ExpressionInfo), "")]
        public ExpressionInfo Format { get; set; } = ExpressionInfo.EmptyString;

        /// <summary>
        /// Gets the style of labels.
        /// </summary>
        public Style LabelStyle { get; set; } = new Style();

        /// <summary>
        /// Gets or sets a value that indicates whether to show labels.
        /// </summary>
        public bool Labels { get; set; } = true;
        
        /// <summary>
        /// Gets the style of the axis line.
        /// </summary>
        public Style LineStyle { get; set; } = new Style();

        /// <summary>
        /// Gets or sets the base of the log axis.
        /// </summary>
        public double LogBase { get; set; } = 10;

        /// <summary>
        /// Gets the style of the major grid lines.
        /// </summary>
        public Style MajorGridStyle { get; set; } = new Style();

        /// <summary>
        /// Gets or sets the size of the major tick marks.
        /// </summary>
        public ExpressionInfo MajorTickSize { get; set; } = (ExpressionInfo)"4pt";

        /// <summary>
        /// Gets the style of the major tick marks.
        /// </summary>
        public Style MajorTickStyle { get; set; } = new Style();

        /// <summary>
        /// Gets the style of the minor grid lines.
        /// </summary>
        public Style MinorGridStyle { get; set; } = new Style();

        /// <summary>
        /// Gets or sets the size of the minor tick marks.
        /// </summary>
        public ExpressionInfo MinorTickSize { get; set; } = (ExpressionInfo)"2pt";

        /// <summary>
        /// Gets the style of the minor tick marks.
        /// </summary>
        public Style MinorTickStyle { get; set; } = new Style();

        /// <summary>
        /// Gets the plots associated with this axis.
        /// </summary>
        /// <remarks>
        /// If the collection is empty, the axis is linked to all plots.
        /// </remarks>
        public Collection<string> Plots { get; set; } = new Collection<string>();

        /// <summary>
        /// Gets or sets the position of the axis in the chart area.
        /// </summary>
        public AxisPosition Position { get; set; } = AxisPosition.Near;

        /// <summary>
        /// Gets or sets the title of the axis.
        /// </summary>
        public ExpressionInfo Title { get; set; } = ExpressionInfo.EmptyString;

        /// <summary>
        /// Gets the style of the axis title.
        /// </summary>
        public Style TitleStyle { get; set; } = new Style();

        /// <summary>
        /// Gets or sets the number of lines in the label such that the labels of the grid cells on the chart have the same height.
        /// The default value is 1.
        /// </summary>
        public int LabelRowCount { get; set; } = 1;

        /// <summary>
        /// Gets or sets the rotation angle of the labels.
        /// </summary>
		public int LabelAngle { get; set; }

        /// <summary>
        /// Gets or sets a value that indicates whether to display the major grid lines.
        /// </summary>
        public bool MajorGrid { get; set; }

        /// <summary>
        /// Gets or sets the position of the major tick marks.
        /// </summary>
        public TickMark MajorTicks { get; set; }

        /// <summary>
        /// Gets or sets the major unit of an axis.
        /// </summary>
        public ExpressionInfo MajorUnit
        {
            get => _majorUnit;
            set
            {
                // Major unit must be a strictly positive finite number; zero or a negative value
                // is rejected.
                ValidationUtils.ValidateDouble(value, double.Epsilon, double.MaxValue);
                _majorUnit = value;
            }
        }

        /// <summary>
        /// Gets or sets the maximum number on an axis.
        /// </summary>
        public ExpressionInfo Max { get; set; }

        /// <summary>
        /// Gets or sets the minimum number of an axis.
        /// </summary>
        public ExpressionInfo Min { get; set; }

        /// <summary>
        /// Gets or sets a value that indicates whether to display the minor grid lines.
        /// </summary>
        public bool MinorGrid { get; set; }

        /// <summary>
        /// Gets or sets the position of the minor tick marks.
        /// </summary>
        public TickMark MinorTicks { get; set; }

        /// <summary>
        /// Gets or sets the minor unit of an axis.
        /// </summary>
        public ExpressionInfo MinorUnit
        {
            get => _minorUnit;
            set
            {
                // Same positive range as MajorUnit.
                ValidationUtils.ValidateDouble(value, double.Epsilon, double.MaxValue);
                _minorUnit = value;
            }
        }

        /// <summary>
        /// Gets or sets the origin of the axis.
        /// </summary>
        public ExpressionInfo Origin { get; set; }

        /// <summary>
        /// Gets or sets the overlapping labels mode.
        /// </summary>
        public AxisOverlappingLabels OverlappingLabels { get; set; }

        /// <summary>
        /// Gets or sets a value that indicates whether to reverse the axis direction.
        /// </summary>
        public bool Reversed { get; set; }

        /// <summary>
        /// Gets or sets the scale approach to evaluate values on an axis.
        /// </summary>
        public ValueScaleType Scale { get; set; }

        /// <summary>
        /// Gets or sets the type of the axis.
        /// </summary>
        public AxisType Type { get; set; }

        /// <summary>
        /// Gets or sets the Date axis layout mode.
        /// </summary>
        public AxisDateMode DateMode { get; set; }

        /// <summary>
        /// Gets or sets the maximum relative width of the axis in XYPlotLayout.
        /// </summary>
        public double? MaxWidth
        {
            // Relative size, 1 by default; null is allowed and skips validation.
            get => _maxWidth;
            set
            {
                if (value.HasValue)
                {
                    // Values outside 0 to 1 are rejected before they are stored.
                    ValidationUtils.ValidateDouble(value.Value, 0, 1);
                    _maxWidth = value;
                }
                else
                {
                    _maxWidth = value;
                }
            }
        }

        /// <summary>
        /// Gets or sets the relative width of the axis in XYPlotLayout.
        /// </summary>
        public double? Width
        {
            // No default, so null until set; non-null values must lie in 0 to 1.
            get => _width;
            set
            {
                if (value.HasValue)
                {
                    ValidationUtils.ValidateDouble(value.Value, 0, 1);
                    _width = value;
                }
                else
                {
                    _width = value;
                }
            }
        }

        /// <summary>
        /// Gets or sets the maximum relative height of the axis in XYPlotLayout.
        /// </summary>
        public double? MaxHeight
        {
            get => _maxHeight;
            set
            {
                // Same 0 to 1 rule as MaxWidth, with 1 as the default.
                if (value.HasValue)
                {
                    ValidationUtils.ValidateDouble(value.Value, 0, 1);
                    _maxHeight = value;
                }
                else
                {
                    _maxHeight = value;
                }
            }
        }

        /// <summary>
        /// Gets or sets the relative height of the axis in XYPlotLayout.
        /// </summary>
        public double? Height
        {
            get => _height;
            set
            {
                if (value.HasValue)
                {
                    // Same 0 to 1 rule as Width; null means no value is set.
                    ValidationUtils.ValidateDouble(value.Value, 0, 1);
                    _height = value;
                }
                else
                {
                    _height = value;
                }
            }
        }

        /// <summary>
        /// Gets or sets <see cref="LabelLayoutMode"/> that determines the layout of the category axis labels.
        /// </summary>
        public LabelLayoutMode LabelLayout { get; set; }
    }
}
