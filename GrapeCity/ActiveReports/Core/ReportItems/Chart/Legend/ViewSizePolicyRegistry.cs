/*
 * Picks the object that adjusts a plot area's horizontal and vertical view sizes. CreateModel
 * admits plugins that implement ISizeCalculatorBuilder. _viewSizePolicy asks each resolved option
 * in order for a calculator and takes the first non-null one. When none answers, it falls back to
 * a new DefaultViewSizePolicy, so its result is never null.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ViewSizePolicyRegistry :
        PluginModelResolver<ISizeCalculatorBuilder>
    {
        public const string _pluginType = "ViewSizePolicy";

        private static ViewSizePolicyRegistry? _defaultBuildInViewSizeBuilderValue;

        public ViewSizePolicyRegistry(List<ISizeCalculatorBuilder> builders, string name) : base(builders, name)
        {
        }

        /// <summary>
        /// Synchronized so that concurrent first calls build one shared registry, seeded with a
        /// single DefaultViewSizePolicy builder.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static ViewSizePolicyRegistry _defaultBuildInViewSizeBuilders()
        {
            return _defaultBuildInViewSizeBuilderValue ??= new ViewSizePolicyRegistry(
                new List<ISizeCalculatorBuilder>() { new DefaultViewSizePolicy() },
                "Default"
            );
        }

        protected override ISizeCalculatorBuilder? CreateModel(IPluginInfo plugin)
        {
            if (plugin is ISizeCalculatorBuilder)
            {
                return plugin as ISizeCalculatorBuilder;
            }

            return null;
        }

        public ISizeCalculator _viewSizePolicy(
            IPlotAreaView plotArea,
            List<IPlugin> plugins,
            PluginRegistry? registry = null
        )
        {
            // Option order decides precedence: the first builder that returns a calculator for
            // this plot area wins.
            foreach (OrderedOption<ISizeCalculatorBuilder> option in ResolveOptions(plugins, registry))
            {
                ISizeCalculator? policy = option.Item.build(plotArea);

                if (policy != null)
                {
                    return policy;
                }
            }

            return new DefaultViewSizePolicy();
        }
    }

    /// <summary>
    /// Acts as both builder and calculator. build returns this same instance only when
    /// ModelResolver._toPlotsPaneModel finds a model for the plot area, and returns null otherwise.
    /// Both size methods return the given size unchanged and ignore plotArea and maxSize; for
    /// example, horizontalViewSize(240, area, 200) returns 240.
    /// </summary>
    internal class DefaultViewSizePolicy : ISizeCalculator, ISizeCalculatorBuilder, IInterfaceQueryable
    {
        public ISizeCalculator? build(IPlotAreaView plotArea)
        {
            if (ModelResolver._toPlotsPaneModel(plotArea) != null)
            {
                return this;
            }

            return null;
        }

        /// <summary>
        /// Exposes no further interfaces: every name gives null.
        /// </summary>
        public IInterfaceQueryable? queryInterface(string name)
        {
            return null;
        }

        public double horizontalViewSize(double size, IPlotAreaView plotArea, double? maxSize)
        {
            return size;
        }

        public double verticalViewSize(double size, IPlotAreaView plotArea, double? maxSize)
        {
            return size;
        }
    }
}
