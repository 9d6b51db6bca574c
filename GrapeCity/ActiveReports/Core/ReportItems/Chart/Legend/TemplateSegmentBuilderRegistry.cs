/*
 * Turns a template token and its format into a segment by trying builders from plugins and from a
 * built-in list. The shared default registry starts with a token segment builder followed by a
 * template segment builder. _templateSegment walks the options that ResolveOptions returns and
 * uses the first builder that gives a segment, and otherwise falls back to an empty literal
 * segment.
 */
using GrapeCity.DataVisualization.Chart;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Runtime.CompilerServices;


    internal class TemplateSegmentBuilderRegistry : PluginModelResolver<ITemplateSegmentBuilder>
    {

        public const string _pluginType = "TemplateSegmentBuilder";

        private static TemplateSegmentBuilderRegistry instance;

        [MethodImpl(MethodImplOptions.Synchronized)]
        public static TemplateSegmentBuilderRegistry _defaultBuildInTemplateSegmentBuilders()
        {
            if (instance == null)
            {
                instance = new TemplateSegmentBuilderRegistry(new List<ITemplateSegmentBuilder>
                {
                    TokenSegmentBuilder._defaultTemplateSegmentBuilder(),
                    TemplateSegmentBuilder._defaultTemplateSegmentBuilder()
                }, ResourceStrings.LookupString("WF1WQV9EWlZdT0tBXA==", 61551));
            }

            return instance;
        }

        public TemplateSegmentBuilderRegistry(List<ITemplateSegmentBuilder> builders, string pluginType) :
                base(builders, pluginType)
        {
        }

        protected override ITemplateSegmentBuilder CreateModel(IPluginInfo plugin)
        {
            // A plugin that does not implement the builder interface becomes a null model.
            return plugin as ITemplateSegmentBuilder;
        }

        public ITemplateSegment _templateSegment(string token, string format, List<IPlugin> plugins = null, PluginRegistry registry = null)
        {
            ITemplateSegment segment = null;

            // Builders are tried in the order ResolveOptions returns; plugins and registry default
            // to null and are passed on unchanged.
            foreach (OrderedOption<ITemplateSegmentBuilder> option in ResolveOptions(plugins, registry))
            {
                segment = option.Item.buildTemplateSegment(token, format);
                if (segment != null)
                {
                    return segment;
                }
            }

            // The method never returns null: when no builder accepts the token, the token becomes
            // empty literal text.
            return new LiteralSegment("");
        }
    }
}
