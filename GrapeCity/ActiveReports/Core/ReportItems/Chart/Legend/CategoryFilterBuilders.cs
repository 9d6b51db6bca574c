/*
 * Resolves the category filter for chart legend data from plugins. One lazily created, shared
 * resolver starts with an empty built-in builder list and relies on ResolveOptions to supply
 * candidate builders from the given plugins and registry. Of these, only plugin infos that
 * implement ICategoryFilterBuilder become models, and the first non-null filter any of them builds
 * is returned.
 */
#pragma warning disable 108
#pragma warning disable 114
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.Core.Rdl;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CategoryFilterBuilders : PluginModelResolver<ICategoryFilterBuilder>
	{
		private static CategoryFilterBuilders instance;
		public const string _pluginType = @"CategoryFilter";
		/// <summary>
		/// Synchronized, so two threads making the first call at the same time cannot each create a
		/// separate instance and replace the other's.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		public static CategoryFilterBuilders _buildInCategoryFilterBuilders()
		{
			if ((instance == null))
			{
				instance = new CategoryFilterBuilders(new System.Collections.Generic.List<ICategoryFilterBuilder>(), @"buildin");
			}
			return instance;
		}
		public CategoryFilterBuilders(System.Collections.Generic.List<ICategoryFilterBuilder> builders, string source) : base(builders, source)
		{
		}
		/// <summary>
		/// A plugin info that does not implement ICategoryFilterBuilder yields null here rather
		/// than throwing; the cast only runs once the type check has passed.
		/// </summary>
		protected override ICategoryFilterBuilder CreateModel(IPluginInfo pluginInfo)
		{
			if ((pluginInfo is ICategoryFilterBuilder) == false)
			{
				return null;
			}
			return (pluginInfo as ICategoryFilterBuilder);
		}
		public IFilterPolicy _buildFilter(System.Collections.Generic.List<IPlugin> plugins, PluginRegistry registry)
		{
			// Candidates are tried in the order ResolveOptions yields them. A builder that returns
			// null lets the next one try, and null comes back when none produces a filter.
			foreach (var option in ResolveOptions(plugins, registry))
			{
				var filter = option.Item.build();
				if ((filter != null))
				{
					return filter;
				}
			}
			return null;
		}
	}
}
#pragma warning restore 108
#pragma warning restore 114
