/*
 * A plugin that creates TrendlineLabel2 labels for trendline equations. Options that implement
 * IEquationText are used as they are. Any other option is wrapped in an EquationTextOption, and a
 * label is created only when the wrapped option sets text, a style with an option, or a position.
 * Otherwise the method returns null, leaving the trendline without this label.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrendlinePlugin2 : TrendlinePluginBase, IInterfaceQueryable, IPluginInfo
    {
        #region TrendlinePluginBase Members

        /// <summary>
        /// Shared instance, so callers can register the plugin without creating their own copy.
        /// </summary>
        public static readonly TrendlinePlugin2 defaultPlugin = new TrendlinePlugin2();

        public TrendlinePlugin2()
        {
            name = "CartesianTrendlineExpressionPlugin";
            type = "TrendlineExpression";
            priority = 1.5;
        }

        public ExpressionsLabelView buildTrendlineExpression(
            ISeriesRenderable trendlineView,
            List<FormulaTerm> args,
            ITrendlineLabel option)
        {
            if (option is IEquationText)
                return new TrendlineLabel2(trendlineView, args, option as IEquationText);
            else
            {
                // Strict mode is null when the option does not implement IStrictModeOption.
                var strictMode = option is IStrictModeOption strictOption ? strictOption._strictMode : default(bool?);
                var layout = new EquationTextOption(option.option(), strictMode);
                // Because && binds tighter than ||, a style counts only when its option() is not
                // null. Setting only left, or only top, is enough to create a label.
                if (layout.equationText != null
                    || layout.style != null
                        && layout.style.option() != null
                    || layout.left != null
                    || layout.top != null)
                    return new TrendlineLabel2(trendlineView, args, layout);
            }
            return null;
        }

        #endregion

        #region IPluginInfo Members

        public string name { get; private set; }

        public string type { get; private set; }

        public double priority { get; private set; }

        public IInterfaceQueryable queryInterface(string a)
        {
            // Returns itself for the trendline-expression and Cartesian interface names and null
            // for any other name.
            if (a == ChartInterfaceNames.IChartTrendlineExpressionPlugin ||
                a == ChartInterfaceNames.IChartCartesianPlugin)
                return this;
            return null;
        }
        #endregion

    }
}
