/*
 * Deep-copies a radial gradient option. A value that clones itself is delegated to; otherwise a
 * new gradient option is built with the strict-mode flag, extent keyword and raw option data, and
 * each color stop and position is copied through its own cloner.
 */
using System.Collections.Generic;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ChartOptionCloner : ICloner<RadialGradientOption>
	{
		public RadialGradientOption _cloneOf(RadialGradientOption value)
		{
			if (value is ICloneable<RadialGradientOption>)
				return ((ICloneable<RadialGradientOption>)value).clone();
			
			// Strict mode is read only when the source exposes it; otherwise the clone gets null.
			bool? __strictMode = value is IStrictModeOption ? ((IStrictModeOption)value)._strictMode : default(bool?);
			var __clone = new GradientOption(default(JsonElement?), __strictMode);
			__clone.extentKeyword = value.extentKeyword;
			__clone._setOption(value.option());
			// A null list stays null on the clone, and null entries inside a list stay null rather
			// than being cloned.
			if(value.colorStops!= null)
			{
				var __List1 = new List<IGradientStop2>();
				foreach (var __i in value.colorStops)

					ArrayExtensions.Append(__List1, new IGradientStop2[] { __i != null ? ColorStopCloner.Instance._cloneOf(__i) : null });
				__clone.colorStops = __List1;
			}
			if(value.position !=null){
				var __List2 = new List<IGradientPosition>();
				foreach (var __i in value.position)

					ArrayExtensions.Append(__List2, new IGradientPosition[] { __i != null ? GradientPositionCloner.Instance._cloneOf(__i) : null });
				__clone.position = __List2;
			}
			return __clone;
		}
		
		public static readonly ChartOptionCloner Instance = new ChartOptionCloner();
		
	}
	
}
