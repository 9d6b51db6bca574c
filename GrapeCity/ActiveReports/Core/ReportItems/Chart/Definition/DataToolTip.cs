using System.Security.Permissions;
using GrapeCity.Enterprise.Data.Expressions;
using Expr = GrapeCity.ActiveReports.PageReportModel.Expr;
using ExpressionInfo = GrapeCity.Enterprise.Data.Expressions.ExpressionInfo;
using ReportComponent = GrapeCity.ActiveReports.PageReportModel.ReportComponent;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Defines a chart data point ToolTip.
    /// </summary>
    public class DataToolTip
    {
        /// <summary>
        /// Gets or sets the ToolTip text to display on a data point.
        /// </summary>
        public ExpressionInfo Value{ get; set; } = ExpressionInfo.EmptyString;

        /// <summary>
        /// The format string for the ToolTip.
        /// </summary>
        public ExpressionInfo Format{ get; set; } = ExpressionInfo.EmptyString;
    }
}
