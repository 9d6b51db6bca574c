/*
 * Copies stroke and fill style settings, either into a new option object or onto an existing
 * stroke style. Both paths copy the opacities, width and dash array as they are. Fill and stroke
 * colors are deep-copied through a shared color cloner, and a null color stays null.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class StyleOptionCloner : ICloner<StyleOption>
	{
		public StyleOption _cloneOf(StyleOption value)
		{
			// An option that clones itself takes precedence over the field-by-field copy below.
			if (value is ICloneable<StyleOption>)
				return ((ICloneable<StyleOption>)value).clone();
			
			bool? __strictMode = value is IStrictModeOption ? ((IStrictModeOption)value)._strictMode : default(bool?);
			var __clone = new StrictCloneableOption(default(JsonElement?), __strictMode);
			__clone._setOption(value.option());
			__clone.fillOpacity = value.fillOpacity;
			__clone.strokeOpacity = value.strokeOpacity;
			__clone.stroke = value.stroke != null ? ChartItemCloner._colorOptionCloneMarker._cloneOf(value.stroke) : null;
			__clone.strokeWidth = value.strokeWidth;
			__clone.strokeDasharray = value.strokeDasharray;
			__clone.fill = value.fill != null ? ChartItemCloner._colorOptionCloneMarker._cloneOf(value.fill) : null;
			return __clone;
		}
		
		public void _copyToInternal(StyleOption value, IStrokeStyle target)
		{
			// A null source or target makes the call do nothing; it does not clear the target.
			if (value == null || target == null)
				return;
			
			target._setFillOpacity(value.fillOpacity);
			target._setStrokeOpacity(value.strokeOpacity);
			// Colors are cloned, not shared, so the target and the source option hold separate
			// color objects.
			target._setFill(value.fill != null ? ChartItemCloner._colorOptionCloneMarker._cloneOf(value.fill) : null);
			target._setStroke(value.stroke != null ? ChartItemCloner._colorOptionCloneMarker._cloneOf(value.stroke) : null);
			target._setStrokeDasharray(value.strokeDasharray);
			target._setStrokeWidth(value.strokeWidth);
		} 
		
		public static readonly StyleOptionCloner _styleOptionCloneMaker = new StyleOptionCloner();
		
	}
}
