/*
 * Resolves the legend's value filter from plugins. One lazily created, shared resolver keeps only
 * plugin infos that implement ICategoryFilterBuilder and returns the first non-null filter any of
 * them builds.
 */
#pragma warning disable 108
#pragma warning disable 114
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.Core.Rdl;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// The model type is ICategoryFilterBuilder, so a value filter plugin has to implement that
	/// interface to be considered.
	/// </summary>
	internal class ValueFilterBuilders : PluginModelResolver<ICategoryFilterBuilder>
	{
		private static ValueFilterBuilders instance;
		public const string _pluginType = @"ValueFilter";
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		public static ValueFilterBuilders _buildInValueFilterBuilders()
		{
			if ((instance == null))
			{
				instance = new ValueFilterBuilders(new System.Collections.Generic.List<ICategoryFilterBuilder>(), @"buildin");
			}
			return instance;
		}
		public ValueFilterBuilders(System.Collections.Generic.List<ICategoryFilterBuilder> builders, string source) : base(builders, source)
		{
		}
		protected override ICategoryFilterBuilder CreateModel(IPluginInfo pluginInfo)
		{
			if ((pluginInfo is ICategoryFilterBuilder) == false)
			{
				return null;
			}
			return (pluginInfo as ICategoryFilterBuilder);
		}
		/// <summary>
		/// Tries candidates in resolver order and stops at the first non-null filter. Returns null
		/// when every candidate builds null or none resolves.
		/// </summary>
		public IFilterPolicy _builderFilter(System.Collections.Generic.List<IPlugin> plugins, PluginRegistry registry)
		{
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
