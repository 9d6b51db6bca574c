/*
 * Resolves a calculation engine from plugin-supplied builders. CreateModel admits only plugins
 * that implement ICalculationEngineBuilder. _calculationEngine walks the options that
 * ResolveOptions produces and asks each builder in turn, returning the first engine it gets. A
 * lazily created shared instance named "Default" starts with an empty builder list.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CalculationEngineRegistry : PluginModelResolver<ICalculationEngineBuilder>
    {
        private static CalculationEngineRegistry? defaultValue;

        public const string _pluginType = "CalculationEngine";

        public CalculationEngineRegistry(
            List<ICalculationEngineBuilder> builders,
            string name
        ) : base(builders, name)
        {
        }

        /// <summary>
        /// Synchronized locks on the type for this static call, so concurrent first callers still
        /// end up with one shared instance, and every later call returns that same object.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static CalculationEngineRegistry _defaultBuildInCalculationEngineBuilders()
        {
            return defaultValue ??= new CalculationEngineRegistry(
                new List<ICalculationEngineBuilder>(),
                "Default"
            );
        }

        protected override ICalculationEngineBuilder? CreateModel(IPluginInfo plugin)
        {
            if (plugin is ICalculationEngineBuilder)
            {
                return plugin as ICalculationEngineBuilder;
            }

            return null;
        }

        public ICalculationEngine? _calculationEngine(
            string name,
            IIdentityResolver resolver,
            List<IPlugin> plugins,
            PluginRegistry? registry = null
        )
        {
            // The first non-null engine wins, so the order ResolveOptions yields decides
            // precedence. Null is returned when every builder declines or there are no options at
            // all.
            foreach (OrderedOption<ICalculationEngineBuilder> option in ResolveOptions(plugins, registry))
            {
                ICalculationEngine? engine = option.Item.buildCalculationEngine(name, resolver);

                if (engine != null)
                {
                    return engine;
                }
            }

            return null;
        }
    }
}
