/*
 * Resolves the legend's string wrap policy from plugins through one lazily created, shared
 * resolver that starts with an empty built-in list. Only plugin infos that implement
 * IStringWrapPolicyBuilder become models, and the first non-null policy any of them builds is
 * returned.
 */
#pragma warning disable 108
#pragma warning disable 114
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.Core.Rdl;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class StringWrapPolicyBuilders : PluginModelResolver<IStringWrapPolicyBuilder>
	{
		private static StringWrapPolicyBuilders instance;
		public const string _pluginType = @"StringWrap";
		/// <summary>
		/// Synchronized so that the first concurrent calls share one instance.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		public static StringWrapPolicyBuilders _buildInStringWrapPolicyBuilders()
		{
			if ((instance == null))
			{
				instance = new StringWrapPolicyBuilders(new System.Collections.Generic.List<IStringWrapPolicyBuilder>(), @"buildin");
			}
			return instance;
		}
		public StringWrapPolicyBuilders(System.Collections.Generic.List<IStringWrapPolicyBuilder> builders, string source) : base(builders, source)
		{
		}
		protected override IStringWrapPolicyBuilder CreateModel(IPluginInfo pluginInfo)
		{
			if ((pluginInfo is IStringWrapPolicyBuilder) == false)
			{
				return null;
			}
			return (pluginInfo as IStringWrapPolicyBuilder);
		}
		public IWordWrapper _buildStringWrapPolicy(System.Collections.Generic.List<IPlugin> plugins, PluginRegistry registry)
		{
			foreach (var option in ResolveOptions(plugins, registry))
			{
				// Unlike the filter builders, each builder receives the arguments GetArguments
				// extracts from its resolved option. A null policy moves on to the next candidate,
				// and null comes back when none builds one.
				var policy = option.Item.buildStringWrapPolicy(GetArguments(option.option));
				if ((policy != null))
				{
					return policy;
				}
			}
			return null;
		}
	}
}
#pragma warning restore 108
#pragma warning restore 114
