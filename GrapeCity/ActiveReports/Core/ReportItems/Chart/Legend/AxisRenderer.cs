/*
 * Base for axis renderers, which report the axis line width and build the axis line style from the
 * owning axis view's definition; subclasses supply the layout step, and hit testing here finds
 * nothing.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class AxisRenderer<T> : ChartElementBase2<T>, IAxisLineWidthProvider, IView, IInterfaceQueryable, ILayoutable where T : IAxisView
	{
		public abstract void _layout(IChartRenderer context, IRectangle size, IRenderContext layoutContext);

		public AxisRenderer(T owner) : base(owner)
		{ }

		protected IAxisView GetOwner()
		{
			return (IAxisView)_owner;
		}

		public double _getAxisLineWidth()
		{
			IAxis2 axisOption = GetOwner()._getDefinition()._option;

			// The width is zero unless the axis line is switched on (null counts as off) and its
			// line style has a positive stroke width.
			if (HashHelper._toNonNullBoolean(axisOption.axisLine, false))
			{
				StyleOption lineStyleAxis = axisOption.lineStyle;
				double? strokeWidth = lineStyleAxis == null ? (double?)null : lineStyleAxis.strokeWidth;
				if (strokeWidth.HasValue && strokeWidth.Value > 0)
					return strokeWidth.Value;
			}
			return 0;
		}

		protected IStyle2 CreateAxisLineStyle()
		{
			IStyle2 style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);

			IAxis2 axisOption = GetOwner()._getDefinition()._option;
			ICoordinateSystemDefinition coordinateSystemOption = GetOwner()._getCoordinateSystemView()._getDefinition();

			// Later layers override earlier ones: line defaults, then the data view config style,
			// plot area style and axis style, then the axis line style; the fill is cleared so
			// only the stroke is drawn.
			StyleBuilder._applyStyle(style, ChartDefaults._defaultLineStyle());

			ChartStyleConverter._applyStyleOption(style, coordinateSystemOption._getDvConfigOption().style);
			ChartStyleConverter._applyStyleOption(style, coordinateSystemOption._getPlotAreaOption().style);
			ChartStyleConverter._applyStyleOption(style, axisOption.style);

			ChartStyleConverter._applyLineStyleFromStyleOption(style, axisOption.lineStyle);

			StyleBuilder._applyFill(style, ChartColor._none());

			return style;
		}

		public IHitTestResult _hitTest(IPoint2 displayPoint, int layouterIndex, IPredicate<IHitTestResult> hitTestHandler)
		{
			return null;
		}
	}
}
