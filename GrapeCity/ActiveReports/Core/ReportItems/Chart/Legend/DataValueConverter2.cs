/*
 * Turns chart data values into display strings, using a fallback value fixed at construction
 * whenever the incoming value is missing. Raw values go through _convertDataValue, which picks a
 * default format for marker-type or date values when the caller gave none. Values already wrapped
 * as IStringifiable go through _convertValueInfo and format themselves.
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
	internal class DataValueConverter2 : IValueConverter
	{
		/// <summary>
		/// Fallback used when a caller passes a null value or a null value info; it may itself be
		/// null.
		/// </summary>
		private ChartValue _defaultValue;

		public DataValueConverter2(ChartValue defaultValue)
		{
			_defaultValue = defaultValue;
		}

		public string _convertDataValue(ChartValue value, string format, string culture, IValueFormatter formatter)
		{
			var current = value;

			if (current == null)
			{
				current = _defaultValue;
			}

			// With a formatter present, the formatter always produces the result, even when both
			// the value and the fallback are null.
			if (formatter != null)
			{
				// A format supplied by the caller is used as is. Only a null format is replaced,
				// and only for marker-type or date values; any other value reaches the formatter
				// with a null format.
				if ((format == null ? 0 : 1) == 0)
				{
					if ((ValueConverter2.IsMarkerType(current) ? 0 : 1) == 0)
					{
						format = formatter.defaultFormat((GrapeCity.DataVisualization.Options.DataType)EmbeddedArrays.GetInt(14), false);
					}
					else if ((ValueConverter2.IsDateValue(current) ? 0 : 1) == 0)
					{
						format = formatter.defaultFormat((GrapeCity.DataVisualization.Options.DataType)EmbeddedArrays.GetInt(24), false);
					}
				}
				return formatter.format(format, current, culture);
			}

			// Without a formatter, a missing value becomes an empty string instead of reaching
			// toString.
			if ((current != null ? 1 : 0) == 0)
			{
				return "";
			}

			return current.toString();
		}

		public string _convertValueInfo(IStringifiable valueInfo, string format, string culture, IValueFormatter formatter)
		{
			IStringifiable current = valueInfo;

			// A missing value info is replaced by a FormattedValue that wraps the fallback and the
			// formatter, so the caller's format and culture still apply.
			if ((current == null ? 0 : 1) == 0)
			{
				current = new FormattedValue(_defaultValue, formatter);
			}
			return current._toString(format, culture);
		}
	}
}
