/*
 * Supplies the shared style resolution and render gate for range series shapes. Each stroke and
 * opacity getter prefers the item's own style value and otherwise falls back to a default stroke
 * style built once and cached. Fill color comes from the owner. BuildStyle combines all of them
 * into one style whenever a derived layout needs it.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class SeriesStyleBase<T_ITEM, T_MODEL, T_VIEW> : CartesianViewBase<T_ITEM, T_MODEL, T_VIEW>,
		ItemView,
		IOverlayView3,
		IView,
		IInterfaceQueryable,
		IRenderable,
		IHitTestable,
		IChartElement3,
		IChartElement2,
		IHoverable,
		IIdentifiableView,
		IConditionalFormattingTarget,
		IRuleActionSetter,
		IRangeSeriesView
		where T_ITEM : IAxisItem
		where T_MODEL : IOverlayDefinition
		where T_VIEW : RangeSeriesOwner, IDefinitionProvider<T_MODEL>, IDataSource<T_ITEM>
	{
		/// <summary>
		/// Cached default from GetDefaultStrokeStyle, built on first use and reused by every
		/// fallback afterwards.
		/// </summary>
		private IStyle2 _style;

		public SeriesStyleBase(T_VIEW owner, GroupView group) : base(owner, group)
		{
		}

		public override void _render(IChartRenderer context, IRenderContext renderable)
		{
			// Base rendering runs only on passes where _renderLabel is false, so label passes draw
			// nothing from this view.
			if (!renderable._renderLabel)
				base._render(context, renderable);
		}

		protected IColor GetStrokeColor()
		{
			T_ITEM item = GetOption();

			if (item.style != null && item.style.stroke != null)
				return ChartStyleConverter._colorFromOption(item.style.stroke);

			return GetDefaultStrokeStyle().stroke;
		}

		protected IColor GetFillColor()
		{
			return _owner._fillColor();
		}

		protected double? GetStrokeWidth()
		{
			T_ITEM item = GetOption();

			if (item.style != null && item.style.strokeWidth != null)
				return item.style.strokeWidth;

			return GetDefaultStrokeStyle().strokeWidth;
		}

		protected string GetStrokeDasharray()
		{
			T_ITEM item = GetOption();

			// An empty dash string counts as unset, so the default dash array is used in its
			// place.
			if (item.style != null && item.style.strokeDasharray != null && item.style.strokeDasharray != "")
				return item.style.strokeDasharray;

			return GetDefaultStrokeStyle().strokeDasharray;
		}

		protected double? GetFillOpacity()
		{
			T_ITEM item = GetOption();

			if (item.style != null && item.style.fillOpacity != null)
				return item.style.fillOpacity;

			// Like the stroke values, fill opacity falls back to the default stroke style.
			return GetDefaultStrokeStyle().fillOpacity;
		}

		protected double? GetStrokeOpacity()
		{
			T_ITEM item = GetOption();

			if (item.style != null && item.style.strokeOpacity != null)
				return item.style.strokeOpacity;

			return GetDefaultStrokeStyle().strokeOpacity;
		}

		protected IStyle2 GetDefaultStrokeStyle()
		{
			if (_style == null)
				_style = StyleBuilder._buildStrokeStyle(null, "", 0d);

			return _style;
		}

		protected IStyle2 BuildStyle()
		{
			// Each property is resolved through its getter at call time, so every layout picks up
			// the item's current style values.
			IStyle2 result = StyleBuilder._buildStyle();
			result.fillOpacity = GetFillOpacity();
			result.fill = GetFillColor();
			result.strokeOpacity = GetStrokeOpacity();
			result.stroke = GetStrokeColor();
			result.strokeWidth = GetStrokeWidth();
			result.strokeDasharray = GetStrokeDasharray();
			return result;
		}
	}
}
