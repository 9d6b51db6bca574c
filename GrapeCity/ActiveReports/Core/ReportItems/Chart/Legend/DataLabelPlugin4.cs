/*
 * Builds a DataLabelDefinition for a chart. It returns null unless several checks pass: the series
 * scope is null or equals one of two looked-up strings, args is non-null, the chart type equals a
 * looked-up string, and the plot config swaps axes. It then uses args.arguments as the
 * IDataLabelBar when it is one, or else wraps it in a new DataLabelOptions2, and checks scope
 * again on that option. name, type and priority are set only in the constructor.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DataLabelPlugin4 : IDataLabelDefinitionBuilder, IInterfaceQueryable, IPluginInfo
	{
		public static readonly DataLabelPlugin4 defaultPlugin = new DataLabelPlugin4();

		public DataLabelPlugin4()
		{
			name = ResourceStrings.LookupString("!)!5k" + '\u1bdc' + "'+,)g", 60680);
			priority = EmbeddedArrays.GetDouble(29);
			type = ResourceStrings.LookupString("%+,76(#", 58681);
		}

		public IDataLabelDefinition _buildDataLabelDefinition(IPlotDefinition chart, DataLabelModel seriesDef, IPlugin args)
		{
			if (seriesDef.scope != null
				&& !object.Equals(seriesDef.scope, ResourceStrings.LookupString(",#", 58425))
				&& !object.Equals(seriesDef.scope, ResourceStrings.LookupString("+-,(,", 62490)))
			{
				return null;
			}
			if (!(args != null
			&& chart._getType() == ResourceStrings.LookupString("%'-)4,", 57672)
			&& chart._plotConfigOption.swapAxes))
			{
				return null;
			}
			// args is non-null here because the check above returns otherwise. arg itself may be
			// null, in which case no JSON and no strict mode are passed on.
			var arg = args.arguments;
			var strictOption = arg as IStrictModeOption;
			var strict = strictOption == null ? (bool?)null : strictOption._strictMode;
			var option = (arg as IDataLabelBar) ?? new DataLabelOptions2(arg == null ? (JsonElement?)null : arg.option(), strict);
			// Scope is checked on both the series definition and the resolved option, so either
			// one can reject the label.
			if (option.scope != null
				&& !object.Equals(option.scope, ResourceStrings.LookupString(",#", 58425))
				&& !object.Equals(option.scope, ResourceStrings.LookupString("+-,(,", 62490)))
			{
				return null;
			}
			return new DataLabelDefinition(chart, option);
		}

		public string name { get; private set; }

		public string type { get; private set; }

		public double priority { get; private set; }

		public IInterfaceQueryable queryInterface(string type)
		{
			// Returns this when type equals either of the two looked-up strings, and null
			// otherwise.
			if (!(object.Equals(type, ResourceStrings.LookupString("!)!5k" + '\u1bdc' + "'+,)g", 59247))
				|| object.Equals(type, ResourceStrings.LookupString("!)!5k" + '\u1bdc' + "'+,)g", 57958))))
			{
				return null;
			}
			return this;
		}
	}
}
