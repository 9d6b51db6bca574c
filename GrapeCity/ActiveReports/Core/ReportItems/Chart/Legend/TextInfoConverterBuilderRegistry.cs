/*
 * Picks the value converter used for legend text. The shared default registry starts with no
 * built-in builders, so converters come only from plugin options that ResolveOptions returns. Each
 * option's builder is given that option, and the first non-null converter is used. When none is
 * found, the shared TextInfoConverter is returned, so the result is never null.
 */
using GrapeCity.DataVisualization.Chart;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Runtime.CompilerServices;


    internal class TextInfoConverterBuilderRegistry : PluginModelResolver<IValueConverterBuilder>
    {

        public const string _pluginType = "TextInfoConverterBuilder";

        private static TextInfoConverterBuilderRegistry instance;

        [MethodImpl(MethodImplOptions.Synchronized)]
        public static TextInfoConverterBuilderRegistry _defaultBuildInTextInfoConverterBuilders()
        {
            if (instance == null)
            {
                instance = new TextInfoConverterBuilderRegistry(new List<IValueConverterBuilder>(), ResourceStrings.LookupString("UkRAXElIWVdQTk1dW1g=", 62524));
            }

            return instance;
        }

        public TextInfoConverterBuilderRegistry(List<IValueConverterBuilder> builders, string pluginType) :
                base(builders, pluginType)
        {
        }

        protected override IValueConverterBuilder CreateModel(IPluginInfo plugin)
        {
            // A plugin that does not implement the builder interface becomes a null model.
            return plugin as IValueConverterBuilder;
        }

        public IValueConverter _textInfoConverter(List<IPlugin> plugins = null, PluginRegistry registry = null)
        {
            foreach (OrderedOption<IValueConverterBuilder> option in ResolveOptions(plugins, registry))
            {
                // The builder gets the option it was resolved with, so one builder can give
                // different converters for different options.
                IValueConverter converter = option.Item._build(option.option);
                if (converter != null)
                {
                    return converter;
                }
            }

            return TextInfoConverter._buildInTextInfoConverter();
        }
    }
}
