using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents the default built-in builders for <see cref="IAxisDefinitionBuilder"/>. 
    /// </summary>
	internal class DefaultAxisBuilders : PluginModelResolver<IAxisDefinitionBuilder>
    {
        /// <summary>
        /// The plugin type.
        /// </summary>
        public const string _pluginType = "Axis";

        /// <summary>
        /// Gets an instance of <see cref="DefaultAxisBuilders"/>.
        /// </summary>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static DefaultAxisBuilders _defaultBuildInAxisDefinitionBuilders()
        {
            if (_defaultBuildInDefinitionBuilders == null)
            {
                _defaultBuildInDefinitionBuilders =
                new DefaultAxisBuilders(new List<IAxisDefinitionBuilder>(), ResourceStrings.LookupString("Axis", 60213));
            }

            return _defaultBuildInDefinitionBuilders;
        }

        private static DefaultAxisBuilders _defaultBuildInDefinitionBuilders = null;

        /// <summary>
        /// DefaultAxisBuilders constructor.
        /// </summary>
        /// <param name="components">The list of components.</param>
        /// <param name="pluginType">The plugin type.</param>
        public DefaultAxisBuilders(
            List<IAxisDefinitionBuilder> components,
            string pluginType)
        : base(components, pluginType)
        {
        }

        /// <inheritdoc />
        protected override IAxisDefinitionBuilder CreateModel(IPluginInfo component)
        {
            return component is IAxisDefinitionBuilder ? (IAxisDefinitionBuilder)component : null;
        }

        /// <summary>
        /// Builds the axis definition with the first matching builder.
        /// </summary>
        /// <param name="chartDefinition">The coordinate system definition.</param>
        /// <param name="dataView">The plot definition.</param>
        /// <param name="axisOption">The axis.</param>
        /// <param name="criteria">The plugins.</param>
        /// <returns></returns>
        public ILayoutContext _axisDefinition(
            ICoordinateSystemDefinition chartDefinition,
            IPlotDefinition dataView,
            IAxis2 axisOption,
            List<IPlugin> criteria)
        {
            foreach (var target in ResolveOptions(criteria, dataView._pluginCollection))
            {
                var axisDefinition = target.Item._buildAxisDefinition(
                    chartDefinition,
                    dataView,
                    axisOption,
                    target.option);

                if (axisDefinition != null)
                {
                    return axisDefinition;
                }
            }

            return null;
        }
    }
}
