/*
 * Static checks that tell whether chart actions, bar settings, lines and borders hold only default
 * or unset values. They compare against the string defaults below or test for inherited and
 * null-or-empty values.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;
using Line = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Line;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class StyleChecks
    {
        public const string BarLineStyleDefault = "Solid";

        public const string ConnectingStyleDefault = "None";

        public const string LineWidthDefault = "1pt";

        public const string LineColorDefault = "Black";

        /// <summary>
        /// True only for a non-null action with no apply parameters, bookmark link, drillthrough
        /// report name, drillthrough parameters or hyperlink; a null action returns false.
        /// </summary>
        public static bool SkipAction(Action action)
        {
            if (action != null && action.ApplyParameters == null && action.BookmarkLink.IsNullOrEmpty() && action.Drillthrough.ReportName.IsNullOrEmpty() && action.Drillthrough.Parameters.Count == 0)
            {
                return action.Hyperlink.IsNullOrEmpty();
            }

            return false;
        }

        /// <summary>
        /// True only when none of Overlap, BottomWidth, TopWidth, Width or NeckHeight has a value,
        /// so PlotConfig's initial Bar, which sets all of them, is not empty.
        /// </summary>
        internal static bool IsBarSettingsEmpty(GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.BarSettings  settings)
        {
            if (!settings.Overlap.HasValue && !settings.BottomWidth.HasValue && !settings.TopWidth.HasValue && !settings.Width.HasValue && !settings.BottomWidth.HasValue)
            {
                return !settings.NeckHeight.HasValue;
            }

            return false;
        }

        /// <summary>
        /// Default means style None, width 1pt and color Black, compared as expressions; any line
        /// that IsLineEmpty accepts also counts as default.
        /// </summary>
        public static bool IsConnectingLineDefault(Line lineObj)
        {
            return lineObj.Style == ConnectingStyleDefault && lineObj.Width == LineWidthDefault && lineObj.Color == LineColorDefault || IsLineEmpty(lineObj);
        }

        /// <summary>
        /// Same test as IsConnectingLineDefault but with Solid style, which matches PlotConfig's
        /// initial BarLineStyle.
        /// </summary>
        public static bool IsBarLineDefault(Line lineObj)
        {
            return lineObj.Style == BarLineStyleDefault && lineObj.Width == LineWidthDefault && lineObj.Color == LineColorDefault || IsLineEmpty(lineObj);
        }

        public static bool IsLineDefaultOrEmpty(Line lineObj, ExpressionInfo defStyle, ExpressionInfo defWidth, ExpressionInfo defColor)
        {
            return lineObj.Style == defStyle && lineObj.Width == defWidth && lineObj.Color == defColor || IsLineEmpty(lineObj);
        }

        /// <summary>
        /// Width, color and style must each be inherited or null-or-empty; a single set value makes
        /// the line non-empty.
        /// </summary>
        public static bool IsLineEmpty(Line lineObj)
        {
            if ((lineObj.Width.IsInheritedValue() || lineObj.Width.IsNullOrEmpty()) && (lineObj.Color.IsInheritedValue() || lineObj.Color.IsNullOrEmpty()))
            {
                if (!lineObj.Style.IsInheritedValue())
                {
                    return lineObj.Style.IsNullOrEmpty();
                }

                return true;
            }

            return false;
        }

        /// <summary>
        /// Color may be inherited or Black, but width must be exactly 1pt and style must be None.
        /// </summary>
        public static bool IsSeriesBorderDefault(Border lineObj)
        {
            if (lineObj.Width == LineWidthDefault && (lineObj.Color.IsInheritedValue() || lineObj.Color == LineColorDefault))
            {
                return lineObj.Style == ConnectingStyleDefault;
            }

            return false;
        }

        /// <summary>
        /// Unlike IsLineEmpty, the color must be inherited, so an explicitly empty color fails this
        /// check.
        /// </summary>
        public static bool IsSeriesBorderNullOrEmpty(Border lineObj)
        {
            if ((lineObj.Width.IsInheritedValue() || lineObj.Width.IsNullOrEmpty()) && lineObj.Color.IsInheritedValue())
            {
                if (!lineObj.Style.IsInheritedValue())
                {
                    return lineObj.Style.IsNullOrEmpty();
                }

                return true;
            }

            return false;
        }
    }
}
