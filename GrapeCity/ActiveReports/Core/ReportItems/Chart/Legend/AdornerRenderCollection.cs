/*
 * Picks the legend adorner renderer for a requested type. A shared collection of
 * IAdornerRenderBuilder plugin models is created lazily, starting with an empty builder list.
 * _adornerRender walks the options from ResolveOptions in the order they are yielded and returns
 * the first non-null renderer a builder produces. When no builder produces one, it returns the
 * shared BuiltInAdornerRender instance.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AdornerRenderCollection : PluginModelResolver<IAdornerRenderBuilder>
    {
        private static AdornerRenderCollection instance;
        public const string _pluginType = "AdornerRender";

        /// <summary>
        /// Synchronized serializes concurrent first calls, so only one instance is created and
        /// every caller receives that same object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static AdornerRenderCollection _defaultBuildInAdornerRenderBuilders()
        {
            if (instance == null)
            {
                instance = new AdornerRenderCollection(new List<IAdornerRenderBuilder>(), ResourceStrings.LookupString("GrapeCity.ActiveReports.Core.ReportItems.Chart.I.cww._defaultBuildInAdornerRenderBuilders()", 61280));
            }
            return instance;
        }

        public AdornerRenderCollection(List<IAdornerRenderBuilder> builders, string name)
            : base(builders, name)
        {
        }

        protected override IAdornerRenderBuilder CreateModel(IPluginInfo plugin)
        {
            // A plugin that does not implement IAdornerRenderBuilder yields null instead of a
            // model, so it takes no part in resolution.
            if (plugin is IAdornerRenderBuilder)
            {
                return (plugin as IAdornerRenderBuilder);
            }
            return null;
        }

        public ILegendRenderer _adornerRender(string type, List<IPlugin> plugins, PluginRegistry registry = default(PluginRegistry))
        {
            foreach (OrderedOption<IAdornerRenderBuilder> option in this.ResolveOptions(plugins, registry))
            {
                ILegendRenderer render = option.Item.buildAdornerRender(type);
                if (render != null)
                {
                    return render;
                }
            }
            return BuiltInAdornerRender._buildInAdornerRender;
        }
    }
}
