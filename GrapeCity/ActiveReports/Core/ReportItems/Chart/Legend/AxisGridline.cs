/*
 * Draws and hit-tests one axis gridline at a given tick value, as either a major or a minor line.
 * Concrete subclasses supply the drawn shape, the hit-test shape and partial hiding. This base
 * class resolves the stroke width and style from the owning axis's definition. It also answers
 * interface queries so the chart can treat the gridline as an axis item and a hit-test target.
 */
using System.Collections.Generic;
using DV = GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class AxisGridline : ChartElementBase2<IAxisView>, IGridLineView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IGridLineModel, IShapesContainer
	{
		protected const double _GridlineHittestSpace = 5.0;
		/// <summary>
		/// Set once in the constructor from the major or minor grid option; when that option or its
		/// strokeWidth is null, the default line style's width is used.
		/// </summary>
		protected readonly double gridStrokeWidth;
		public abstract void _unvisualizeGridline(List<double> pathListForPartialUnvisulize);
		protected abstract IShape _shape();
		protected abstract ShapeBase3 GetHitTestShape();
		public AxisGridline(IAxisView owner, double tick, bool isMajor = true)
			: base(owner)
		{
			Tick = tick;
			this.isMajor = isMajor;
			// The owner is already stored by the base constructor, so the grid-style lookups below
			// can reach the axis definition.
			if (isMajor)
			{
				var majorOption = GetMajorGridStyle();
				this.gridStrokeWidth = majorOption?.strokeWidth ?? GetFallbackLineStyle().strokeWidth.Value;
			}
			else
			{
				var minorOption = GetMinorGridStyle();
				this.gridStrokeWidth = minorOption?.strokeWidth ?? GetDefaultLineStyle().strokeWidth.Value;
			}
		}

		public DV.Options.ElementType ElementKind => DV.Options.ElementType.GRIDLINE;

		public IChartElement3 parent => GetOwnerView();

		/// <summary>
		/// A new one-item list is built on each access, so callers do not share the list.
		/// </summary>
		public List<IShape> shapes => new List<IShape> { _shape() };

		public DV.Chart.Orientation orientation
		{
			get
			{
				// Only a Horizontal axis definition maps to HORIZONTAL; any other value gives
				// VERTICAL.
				return GetOwnerView()._getDefinition()._orientation == DV.Options.Orientation.Horizontal ?
					DV.Chart.Orientation.HORIZONTAL : DV.Chart.Orientation.VERTICAL;
			}
		}

		public bool isMajor { get; private set; }

		public override IInterfaceQueryable queryInterface(string itemName)
		{
			// Both names resolve to this instance; any other name falls through to the base
			// lookup.
			if (itemName == "IAxisItem" || itemName == "IHitTestServiceItem")
			{
				return this;
			}
			return base.queryInterface(itemName);
		}

		public double Tick { get; private set; }

		public virtual IHitTestResult _hitTest(IPoint2 pos, int zLevel, IPredicate<IHitTestResult> prediction)
		{
			// A gridline only answers on its own z-level, so callers probing other levels get null
			// without a geometry test.
			if (_zLevel != zLevel)
			{
				return null;
			}
			var shape = GetHitTestShape();
			// A missing hit-test shape is treated as a miss, not an error.
			if (shape == null || GeometryHelper2._shapeContainsPoint(shape, pos) == false)
			{
				return null;
			}

			IHitTestResult result = new ChartPointElement(pos, this, this, DV.Options.ElementType.GRIDLINE, null);
			// A null predicate accepts every hit; otherwise a rejected result becomes null.
			if (prediction != null)
			{
				if (!prediction.predicate(result))
				{
					return null;
				}
			}

			return result;
		}

		protected IAxisView GetOwnerView() => _owner;

		protected IStyle2 BuildGridlineStyle()
		{
			// The style is built in layers, each applied after the last: empty base with no fill,
			// default line stroke, chart, plot-area and axis styles, then the major or minor grid
			// option.
			IStyle2 baseStyle = default;
			double? fontSize = null;
			baseStyle = StyleBuilder._buildStyle(fontSize, null, null, null, null, null, null);
			StyleBuilder._applyFill(baseStyle, ChartColor._none());
			// Both branches differ only in which grid option is applied last.
			if (isMajor == false)
			{
				StyleBuilder._applyStrokeStyle(baseStyle, ChartDefaults._defaultLineStyle());
				ApplyGridlineStyle(baseStyle);
				ChartStyleConverter._applyLineStyleFromStyleOption(baseStyle, GetMinorGridStyle());
			}
			else
			{
				StyleBuilder._applyStrokeStyle(baseStyle, ChartDefaults._defaultLineStyle());
				ApplyGridlineStyle(baseStyle);
				ChartStyleConverter._applyLineStyleFromStyleOption(baseStyle, GetMajorGridStyle());
			}
			return baseStyle;
		}

		protected StyleOption GetMinorGridStyle()
		{
			return GetOwnerView()._getDefinition()._option.minorGridStyle;
		}

		protected IStyle2 GetDefaultLineStyle()
		{
			return ChartDefaults._defaultLineStyle();
		}

		protected StyleOption GetMajorGridStyle()
		{
			return GetOwnerView()._getDefinition()._option.majorGridStyle;
		}

		protected IStyle2 GetFallbackLineStyle()
		{
			return ChartDefaults._defaultLineStyle();
		}

		protected void ApplyGridlineStyle(IStyle2 style)
		{
			// Applied in order: chart config style, plot area style, then the axis's own style.
			ICoordinateSystemDefinition definition = GetOwnerView()._getCoordinateSystemView()._getDefinition();
			ChartStyleConverter._applyStyleOption(style, definition._getDvConfigOption().style);
			ChartStyleConverter._applyStyleOption(style, definition._getPlotAreaOption().style);
			ChartStyleConverter._applyStyleOption(style, GetOwnerView()._getDefinition()._option.style);
		}
	}
}
