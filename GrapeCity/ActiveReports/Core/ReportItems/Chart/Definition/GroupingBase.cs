using System.ComponentModel;
using System.Security.Permissions;
using GrapeCity.ActiveReports.PageReportModel;
using Expr = GrapeCity.ActiveReports.PageReportModel.Expr;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Represents a base grouping for chart. Is a <see cref="Plot"/> custom grouping
    /// </summary>
    [System.Serializable]
    [System.ComponentModel.ToolboxItem(false)]
    public abstract class GroupingBase : ReportComponent
    {
        /// <summary>
        /// Gets or sets the grouping class that defines the grouping members.
        /// </summary>
        public Grouping Grouping { get; set; } = new Grouping();
        /// <summary>
        /// Gets or sets a list of instances of the <see cref="SortBy"/> to sort grouping members.
        /// </summary>
        public SortByCollection Sorting { get; } = new SortByCollection();

        /// <summary>
        /// Kept internal and separate from Grouping, so static members are not part of the public
        /// grouping model.
        /// </summary>
        internal StaticMemberCollection StaticGroups = new StaticMemberCollection();

        /// <summary>
        /// Initializes a new instance of the <see cref="GroupingBase"/> class.
        /// </summary>
        protected GroupingBase()
        {
        }
    }
}
