/*
 * Builds the services that chart legend data needs, each taken from plugins when one supplies it
 * and otherwise from a built-in default. Every method asks the matching shared resolver with the
 * stored registry, then falls back on a null result. _buildDataSourceDefinition uses these methods
 * in turn to assemble a DataSourceFactory when no plugin supplies a data source definition.
 */
#pragma warning disable 108
#pragma warning disable 114
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.Core.Rdl;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PluginObjectBuilder2 : PluginObjectBuilder, IDataSourceBuilderWithXbs, IDateParserBuilderWithXbs, IAggregatorBuilderWithXbs, IStringWrapPolicyBuilderWithXbs
	{
		private readonly PluginRegistry registry;
		public PluginObjectBuilder2(PluginRegistry registry)
		{
			this.registry = registry;
		}
		public IDataSourceBuilder _buildDataSourceDefinition(IDataSet dataSet, System.Collections.Generic.List<IPlugin> plugins)
		{
			// A plugin-built definition takes precedence. The aggregator, filters and date parser
			// below are only built when none is found.
			var definition = DataSourceDefinitionBuilders._buildInDataSourceDefinitionBuilders()._buildDataSourceDefinition(dataSet, plugins, registry);
			if ((definition != null))
			{
				return definition;
			}
			var aggregator = _buildAggregator(plugins);
			var categoryFilter = _buildCategoryFilter(plugins);
			var valueFilter = _buildValueFilter(plugins);
			// The date parser lookup gets a new empty list rather than the caller's plugins. Its
			// result is wrapped in a FallbackDateParser together with the data set's date formats.
			var dateParser = _buildDateParser(new System.Collections.Generic.List<IPlugin>());
			return (new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DataSourceFactory(aggregator, categoryFilter, valueFilter, new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FallbackDateParser(dataSet.dateFormats, dateParser)));
		}
		public IFilterPolicy _buildCategoryFilter(System.Collections.Generic.List<IPlugin> plugins)
		{
			var filter = CategoryFilterBuilders._buildInCategoryFilterBuilders()._buildFilter(plugins, registry);
			if ((filter != null))
			{
				return filter;
			}
			// With no plugin filter, a PropertyFilter is used, so the result is never null.
			var defaultFilter = new PropertyFilter();
			return defaultFilter;
		}
		public IFilterPolicy _buildValueFilter(System.Collections.Generic.List<IPlugin> plugins)
		{
			// Goes through ValueFilterBuilders, whose models are ICategoryFilterBuilder instances,
			// and falls back to the same PropertyFilter default as categories.
			var filter = ValueFilterBuilders._buildInValueFilterBuilders()._builderFilter(plugins, registry);
			if ((filter != null))
			{
				return filter;
			}
			var defaultFilter = new PropertyFilter();
			return defaultFilter;
		}
		public GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IDateParser _buildDateParser(System.Collections.Generic.List<IPlugin> plugins)
		{
			// Passes the literal "DateParser" to the resolver along with the plugins; a DateParser
			// is used when nothing resolves.
			var parser = DateParserBuilders._buildInDateParserBuilders()._buildDateParser(@"DateParser", plugins, registry);
			if ((parser != null))
			{
				return parser;
			}
			var defaultParser = new DateParser();
			return defaultParser;
		}
		public IAggregator2 _buildAggregator(System.Collections.Generic.List<IPlugin> plugins)
		{
			var aggregator = AggregatorBuilders._buildInAggregatorBuilders()._buildAggregator(plugins, registry);
			if ((aggregator != null))
			{
				return aggregator;
			}
			// AggregateEvaluator is the default aggregator when no plugin builds one.
			var defaultAggregator = new AggregateEvaluator();
			return defaultAggregator;
		}
		public IWordWrapper _buildStringWrapPolicy(System.Collections.Generic.List<IPlugin> plugins)
		{
			var policy = StringWrapPolicyBuilders._buildInStringWrapPolicyBuilders()._buildStringWrapPolicy(plugins, registry);
			if ((policy != null))
			{
				return policy;
			}
			// TextWrapper is the default wrap policy, so callers always receive an IWordWrapper.
			var defaultPolicy = new TextWrapper();
			return defaultPolicy;
		}
	}
}
#pragma warning restore 108
#pragma warning restore 114
