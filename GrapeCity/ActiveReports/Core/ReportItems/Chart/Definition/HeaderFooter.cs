using System.Security.Permissions;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.PageReportModel.Validation;
using GrapeCity.Enterprise.Data.Expressions;
using Expr = GrapeCity.ActiveReports.PageReportModel.Expr;
using ExpressionInfo = GrapeCity.Enterprise.Data.Expressions.ExpressionInfo;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Header or footer of a chart: a title, its alignment, style and an optional height.
    /// </summary>
    public class HeaderFooter
    {
        /// <summary>
        /// Null means no fixed height is set.
        /// </summary>
        private double? _height;

        public ExpressionInfo Title { get; set; } = ExpressionInfo.EmptyString;
        public VAlign VAlign { get; set; } = VAlign.Middle;
        public HAlign HAlign { get; set; }

        public GrapeCity.ActiveReports.PageReportModel.Style Style { get; set; } = new GrapeCity.ActiveReports.PageReportModel.Style();

        /// <summary>
        /// Gets or sets the height of the header or footer.
        /// The valid range is from 0.0 to 1.0
        /// Specifies the height of the header or footer as a percentage of the chart.
        /// </summary>
        /// <value>
        /// <para>Value in the range of 0.0 - 1.0 expressed as a fraction of
        /// of the chart area.
        /// </para>
        /// </value>
        public double? Height
        {
            get { return _height; }
            set
            {
                if (value.HasValue)
                {
                    // Values outside 0 to 1 are rejected before anything is stored, so a failed
                    // set leaves the old height in place.
                    ValidationUtils.ValidateDouble(value.Value, 0, 1);
                    // Stored rounded to two decimals, for example 0.256 becomes 0.26, so the
                    // getter may return a value different from the one set.
                    _height = System.Math.Round(value.Value, 2);
                }
                else
                {
                    // Setting null clears the fixed height.
                    _height = value;
                }
            }
        }

        public HeaderFooter()
        {
            // Padding and font size are set after the Style initializer has run, so each new
            // header or footer owns its own styled instance.
            ChartStyleHelper.SetPaddings(Style, ChartDefaults2.DefaultPadding);
            Style.FontSize = ChartDefaults2.DefaultFontSize;
        }
    }
}
