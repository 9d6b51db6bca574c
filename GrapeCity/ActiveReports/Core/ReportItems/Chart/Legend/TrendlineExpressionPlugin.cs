/*
 * Resolves trendline plugins and asks them, in resolution order, to build a trendline expression
 * label. One shared default instance with an empty plugin list is created lazily.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TrendlineExpressionPlugin : PluginModelResolver<TrendlinePluginBase>
    {
        private static TrendlineExpressionPlugin defaultInstance;

        public const string _pluginType = "OverlayTrendlineExpression";

        /// <summary>
        /// MethodImplOptions.Synchronized on a static method locks on the type, so two threads
        /// cannot create separate default instances.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static TrendlineExpressionPlugin _defaultBuildInOverlayTrendlineExpressionPlugins()
        {
            if (defaultInstance == null)
            {
                defaultInstance = new TrendlineExpressionPlugin(new List<TrendlinePluginBase>(), "");
            }
            return defaultInstance;
        }

        public TrendlineExpressionPlugin(List<TrendlinePluginBase> plugins, string name) : base(plugins, name)
        {
        }

        protected override TrendlinePluginBase CreateModel(IPluginInfo plugin)
        {
            // Plugins of any other type map to null.
            if (plugin is TrendlinePluginBase)
            {
                return plugin as TrendlinePluginBase;
            }
            return null;
        }

        public ExpressionsLabelView _overlayTrendlineExpression(ISeriesRenderable series, List<FormulaTerm> terms, ITrendlineLabel label, List<IPlugin> plugins, PluginRegistry registry = null)
        {
            // The first plugin that returns a non-null label wins, and null comes back when none
            // does.
            foreach (var option in this.ResolveOptions(plugins, registry))
            {
                var expression = option.Item.buildTrendlineExpression(series, terms, label);
                if (expression != null)
                {
                    return expression;
                }
            }
            return null;
        }
    }
}
