/*
 * Supplies the chart's value-converter plugin: the plugin host finds it through queryInterface,
 * reads its name, type and priority, and calls _build to get a DataValueConverter2 whose fallback
 * value comes from the plugin's arguments. Arguments of type zq pass their value straight through.
 * Any other argument object is turned into ValueOptions, carrying a strict-mode flag when the
 * object offers one.
 */
using GrapeCity.ActiveReports;
using GrapeCity.ActiveReports.Core;
using GrapeCity.ActiveReports.Core.Chart;
using GrapeCity.ActiveReports.Core.Chart.Axis;
using GrapeCity.ActiveReports.Core.Chart.Form;
using GrapeCity.ActiveReports.Core.Chart.Series;
using GrapeCity.ActiveReports.Core.Diagnostics;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.Interactivity;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.Series;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Core.Rendering.Resources;
using GrapeCity.ActiveReports.Core.Rendering.Resources.Locator;
using GrapeCity.ActiveReports.Extensibility.Chart;
using GrapeCity.ActiveReports.Internal;
using GrapeCity.ActiveReports.Rdl.Extensions;
using GrapeCity.Core.Chart.Axis;
using GrapeCity.Core.Chart.Form;
using GrapeCity.Core.Chart.Series;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Form;
using GrapeCity.DataVisualization.Chart.Form.Internal;
using GrapeCity.DataVisualization.Chart.Options.Serialization;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Drawing.Text;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Option.Internal;
using GrapeCity.DataVisualization.Option.Internal.Axis;
using GrapeCity.ActiveReports.Rendering;
using GrapeCity.DataVisualization.Option.Internal.Plotter;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DataConverterPlugin : IValueConverterBuilder, IInterfaceQueryable, IPluginInfo
	{
		/// <summary>
		/// Shared instance; _build reads no instance fields, so one object can answer every
		/// request.
		/// </summary>
		public static readonly DataConverterPlugin defaultPlugin = new DataConverterPlugin();

		/// <summary>
		/// Returns null when no plugin is given. A plugin with no arguments still gets a converter,
		/// but its fallback is null, so null data values have nothing to fall back on.
		/// </summary>
		public IValueConverter _build(IPlugin plugin)
		{
			if ((plugin != null ? 1 : 0) != 0)
			{
				var arguments = plugin.arguments;

				if ((arguments == null ? 0 : 1) == 0)
				{
					return new DataValueConverter2(null);
				}

				if (arguments is zq)
				{
					return new DataValueConverter2(((zq) arguments).value);
				}

				// strictMode stays null when the arguments do not implement IStrictModeOption, and
				// is passed to ValueOptions as null.
				var strictMode = (!((arguments is IStrictModeOption))) ? null : ((IStrictModeOption) arguments)._strictMode;
				var options = new ValueOptions(arguments.option(), strictMode);
				return new DataValueConverter2(options.value);
			}
			return null;
		}

		private string _name;

		public string name
		{
			get
			{
				return _name;
			}
			private set
			{
				_name = value;
			}
		}

		private string _type;

		public string type
		{
			get
			{
				return _type;
			}
			private set
			{
				_type = value;
			}
		}

		private double _priority;

		public double priority
		{
			get
			{
				return _priority;
			}
			private set
			{
				_priority = value;
			}
		}

		/// <summary>
		/// Answers only the two versioned value keys, returning itself for them; a lookup with any
		/// other key gets null here.
		/// </summary>
		public IInterfaceQueryable queryInterface(string key)
		{
			if (!(key == "qo.value.v4.1.0") && !(key == "qo.value.v3.1.0"))
			{
				return null;
			}
			return this;
		}

		/// <summary>
		/// Name and type are fixed literals, while the priority is read from the shared
		/// EmbeddedArrays table.
		/// </summary>
		public DataConverterPlugin()
		{
			name = "chart:default";
			type = "qo.value";
			priority = EmbeddedArrays.GetDouble(29);
		}
	}
}
