using GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Style extensions
    /// </summary>
    internal static class ChartStyleHelper
    {
        /// <summary>
        /// Set padding to report <see cref="Style"/>
        /// </summary>
        /// <param name="style"><see cref="Style"/></param>
        /// <param name="left">Left padding</param>
        /// <param name="right">Right padding</param>
        /// <param name="top">Top padding</param>
        /// <param name="bottom">Bottom padding</param>
        public static void SetPaddings(this Style style, int left, int right, int top, int bottom)
        {
            // Values are written as whole points, so 4 becomes "4pt"; negative numbers pass
            // through unchanged.
            style.PaddingLeft = $"{left}pt";
            style.PaddingRight = $"{right}pt";
            style.PaddingTop = $"{top}pt";
            style.PaddingBottom = $"{bottom}pt";
        }
        /// <summary>
        /// Set same padding
        /// </summary>
        /// <param name="style"><see cref="Style"/></param>
        /// <param name="all">Set size padding</param>
        public static void SetPaddings(this Style style, int all)
        {
            // One value fills all four sides, so SetPaddings(2) gives "2pt" on left, right, top
            // and bottom.
            style.SetPaddings(all, all, all, all);
        }
    }
}
