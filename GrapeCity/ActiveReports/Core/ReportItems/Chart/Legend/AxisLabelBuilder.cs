/*
 * Turns an axis value into label text, using a value formatter with the axis's label format when
 * one is given and otherwise the value's own string; one shared instance is created lazily.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class AxisLabelBuilder
	{
		private static AxisLabelBuilder _instance;

		/// <summary>
		/// Synchronized so that concurrent first calls create only one instance.
		/// </summary>
		[MethodImpl(MethodImplOptions.Synchronized)]
		public static AxisLabelBuilder defaultAxisLabelBuilder()
		{
			if (_instance == (AxisLabelBuilder)null)
				_instance = new AxisLabelBuilder();
			return _instance;
		}

		public string buildLabel(IAxisView axis, IValueFormatter scale, ChartValue value, List<ChartValue> majorTicks)
		{
			if (scale != null)
			{
				IValueFormat axF = axis._getDefinition()._option.format;
				var format = axis._getLabelFormat(value, majorTicks);
				return scale.format(format, value, axF != null ? axF.type : null);
			}
			else
			{
				if (value != null)
					return value.toString();
				else
					return null;
			}
		}
	}
}
