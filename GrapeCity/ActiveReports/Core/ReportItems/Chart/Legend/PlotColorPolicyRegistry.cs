/*
 * Keeps one lazily created, process-wide registry of plot color policy builders and asks them for
 * a color builder for a given plot. Plugins are accepted as models only when they already
 * implement the builder interface. Builders are tried in the order the inherited ResolveOptions
 * yields them, and the first non-null result wins.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    #region ClassPart
    internal class PlotColorPolicyRegistry : PluginModelResolver<IPlotColorPolicyBuilder>
    {
        public const string _pluginType = "PlotColorPolicy";
        static PlotColorPolicyRegistry? _defaultBuilders_pl1;

        /// <summary>
        /// The Synchronized option locks the method on the type, so concurrent first calls still
        /// create one shared instance, which starts with an empty builder list.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static PlotColorPolicyRegistry _defaultBuilders()
        {
            if ((PlotColorPolicyRegistry._defaultBuilders_pl1 == null))
            {
                PlotColorPolicyRegistry._defaultBuilders_pl1 = new PlotColorPolicyRegistry(new global::System.Collections.Generic.List<IPlotColorPolicyBuilder>(), ResourceStrings.LookupString("", 62755));
            }

            return PlotColorPolicyRegistry._defaultBuilders_pl1;
        }

        public PlotColorPolicyRegistry(global::System.Collections.Generic.List<IPlotColorPolicyBuilder> plugins, string pluginSrcFN) : base(plugins, pluginSrcFN)
        {
        }

        protected override IPlotColorPolicyBuilder? CreateModel(IPluginInfo? plugin)
        {
            // A plugin that does not implement the builder interface, including null, yields null.
            if (((object?)plugin is IPlotColorPolicyBuilder))
            {
                return (object?)plugin as IPlotColorPolicyBuilder;
            }

            return null;
        }

        public IPlotColorBuilder? _plotColorPolicy(IPlotView plotDefinition, global::System.Collections.Generic.List<IPlugin> viewRecords, PluginRegistry? nullableOption = null)
        {
            // Returns as soon as one builder produces a color builder; if nothing is resolved or
            // every builder returns null, the result is null.
            foreach (var builderCfg in this.ResolveOptions(viewRecords, nullableOption))
            {
                var dvPlotColorPolicy = builderCfg.Item._buildPlotColorPolicy(plotDefinition, builderCfg.option);
                if ((dvPlotColorPolicy != null))
                {
                    return dvPlotColorPolicy;
                }
            }

            return null;
        }
    }
    #endregion
}
