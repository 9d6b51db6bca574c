/*
 * Shared chart defaults; header, footer, legend and data label constructors apply this font size
 * and padding to their styles.
 */
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartDefaults2
    {
        public static readonly ExpressionInfo DefaultFontSize = ExpressionInfo.FromString("8pt");
        public static readonly int DefaultPadding = 2;
        public static readonly ExpressionInfo DefaultLineWidth = ExpressionInfo.FromString("1pt");
    }
}
