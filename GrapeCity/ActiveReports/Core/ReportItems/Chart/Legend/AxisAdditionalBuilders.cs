/*
 * Keeps one shared resolver of axis plugins and runs each resolved styling plugin on a container
 * axis and its sibling axes. The shared instance is created lazily with an empty builder list.
 * CreateModel keeps only plugins that implement ISeriesStyleApplier. _applyAxisViewAddtional then
 * applies each entry from ResolveOptions, passing that entry's own option.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// 轴向补充
	/// </summary>
	internal class AxisAdditionalBuilders : PluginModelResolver<ISeriesStyleApplier>
	{
		public AxisAdditionalBuilders(List<ISeriesStyleApplier> builders, string __sig__) : base(builders, __sig__)
		{
		}

		private static AxisAdditionalBuilders _defaultAxisAddtional = null;

		public const string _pluginType = "AxisAddtional";

		[MethodImpl(MethodImplOptions.Synchronized)]
		public static AxisAdditionalBuilders _buildInAxisAddtionals()
		{
			if (_defaultAxisAddtional == null)
			{
				_defaultAxisAddtional = new AxisAdditionalBuilders(new List<ISeriesStyleApplier>(), "");
			}

			return _defaultAxisAddtional;
		}

		protected override ISeriesStyleApplier CreateModel(IPluginInfo plugin)
		{
			if (plugin is ISeriesStyleApplier)
				return plugin as ISeriesStyleApplier;
			else
				return null;
		}

		public void _applyAxisViewAddtional(IAxisView container, List<IAxisView> brothers, List<IPlugin> globalConfigOptions, PluginRegistry global_opt = null)
		{
			// Every resolved entry is applied, in the order returned, and none stops the loop
			// early.
			var findRes = this.ResolveOptions(globalConfigOptions, global_opt);
			foreach (var item in findRes)
			{
				item.Item.apply(container, brothers, item.option);
			}
		}
	}
}
