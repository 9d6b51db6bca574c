using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;
using System.ComponentModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Represents a node in the dataset and defines grouping options of a category, used with XYPlotLayout only.
    /// </summary>
    [System.Serializable]
    [ToolboxItem(false)]
    public sealed class CategoryGrouping : GroupingBase
    {
        /// <summary>
        /// Creates a new instance of the <see cref="CategoryGrouping"/> class.
        /// </summary>
        public CategoryGrouping()
        {
            // Fixed XML names used when category groupings are exported; output is on by default.
            Grouping.DataCollectionName = "CategoryGrouping_Collection";
            Grouping.DataElementName = "CategoryGrouping";
            Grouping.DataElementOutput = DataElementOutput.Output;
        }

        /// <summary>
        /// Gets or sets the value that labels the category of the plot.
        /// </summary>
        public ExpressionInfo Label { get; set; } = ExpressionInfo.EmptyString;

    }
}
