/*
 * Chooses the axis data model. A shared policy holds builders found by plugin resolution and
 * returns the first model that a resolved builder produces. The default builder creates a
 * DimensionScale and derives its ordering from the plugin arguments. It always returns a model, so
 * resolution ends once it is reached.
 */
using System;
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using DV = GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class AxisDataModelPolicy : PluginModelResolver<IAxisDataModelBuilder>
	{
		private static AxisDataModelPolicy _plugins;

		public const string _pluginType = "AxisModelPolicy";

		/// <summary>
		/// Lazy creation is synchronized, so concurrent first calls share one instance, which
		/// starts with an empty plugin list.
		/// </summary>
		[MethodImpl(MethodImplOptions.Synchronized)]
		public static AxisDataModelPolicy _buildInAxisDataModels()
		{
			if (_plugins == null)
			{
				_plugins = new AxisDataModelPolicy(
					new List<IAxisDataModelBuilder>(),
					_pluginType);
			}

			return _plugins;
		}

		public AxisDataModelPolicy(List<IAxisDataModelBuilder> plugins, string pluginType)
			: base(plugins, pluginType)
		{
		}

		protected override IAxisDataModelBuilder CreateModel(IPluginInfo pluginItem)
		{
			// An item that is not a builder yields null.
			return pluginItem as IAxisDataModelBuilder;
		}

		public IAxisDataModel _createAxisDataModel(List<IAliasedFieldDefinition> axisCollection, DV.Options.ValueScaleType? scaleType, List<IPlugin> gridlineCollection, PluginRegistry chartOptionFactory = null)
		{
			// The first non-null model wins in resolution order; if every builder returns null,
			// CANNOT_FIND_DEFAULT_AXIS_DATA_MODEL is thrown.
			foreach (var pp in ResolveOptions(gridlineCollection, chartOptionFactory))
			{
				var dataModel = pp.Item.build(axisCollection, scaleType, pp.option);
				if (dataModel != null) return dataModel;
			}
			throw new ChartException2(DV.Chart.ErrorCode.CANNOT_FIND_DEFAULT_AXIS_DATA_MODEL, Array.Empty<object>());
		}
	}

	internal class DefaultAxisModelPlugin : IAxisDataModelBuilder, IInterfaceQueryable, IPluginInfo
	{
		public DefaultAxisModelPlugin()
		{
			name = "Default";
			// Matches AxisDataModelPolicy._pluginType, so the policy resolves this plugin.
			type = "AxisModelPolicy";
			priority = 0;
		}

		public IAxisDataModel build(List<IAliasedFieldDefinition> axisCollection, DV.Options.ValueScaleType? scaleType, IPlugin option)
		{
			IAscendingDimension valueCalculator = null;
			// With no option or no arguments the calculator stays null and DimensionScale gets no
			// explicit ordering.
			if (option != null)
			{
				if (option.arguments != null)
				{
					var arg = option.arguments;
					// Strict mode is only read when the arguments implement IStrictModeOption;
					// otherwise null is passed on.
					var isStrictMode = (arg is IStrictModeOption) ?
						((IStrictModeOption)arg)._strictMode : null;
					// Arguments that already implement IAscendingDimension are used as they are;
					// others are wrapped with their option() and the strict-mode value.
					if (arg is IAscendingDimension)
					{
						valueCalculator = arg as IAscendingDimension;
					}
					else
					{
						valueCalculator = new DimensionSortOptions(arg.option(), isStrictMode);
					}
				}
			}

			return new DimensionScale(
				axisCollection,
				scaleType,
				valueCalculator);
		}

		public static readonly DefaultAxisModelPlugin _defaultPlugin = new DefaultAxisModelPlugin();

		public string name { get; private set; }

		public string type { get; private set; }

		public double priority { get; private set; }

		public IInterfaceQueryable queryInterface(string itemName)
		{
			// Any name other than these two returns null.
			if (itemName == "IAxisModelPolicyItem" || itemName == "IPolicyItem")
			{
				return this;
			}
			return null;
		}
	}
}
