using System.ComponentModel;
using System.Security.Permissions;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;
using Expr = GrapeCity.ActiveReports.PageReportModel.Expr;
using ExpressionInfo = GrapeCity.Enterprise.Data.Expressions.ExpressionInfo;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Represents a data point label in a chart.
    /// </summary>
    public class DataLabel
    {
        /// <summary>
        /// The connecting line style of label.
        /// </summary>
        public Line ConnectingLineStyle { get; set; } = new Line { Style = "None", Width = "1pt", Color = "Black" };

        /// <summary>
        /// The value of the label.
        /// </summary>
        public ExpressionInfo Value { get; set; } = ExpressionInfo.EmptyString;

        /// <summary>
        /// Defines the style of the label.
        /// </summary>
        public Style Style { get; set; } = new Style();

        /// <summary>
        /// Initializes a new instance of the <see cref="DataLabel"/> class.
        /// </summary>
        public DataLabel()
        {
            // Label text starts at the shared default chart font size rather than the plain style
            // default.
            Style.FontSize = ChartDefaults2.DefaultFontSize;
        }

        /// <summary>
        /// The option how to draw a marker's connecting lines.
        /// </summary>
        public LinePosition LinePosition { get; set; }

        /// <summary>
        /// Represents the offset of the label from its default position to a more readable position.
        /// </summary>
        [DefaultValue(0d)]
        public double Offset { get; set; }

        /// <summary>
        /// TextPosition value that describes location of the textual representation of the value in respect to the
        /// position of a marker.
        /// </summary>
        public TextPosition TextPosition { get; set; }
    }
}
