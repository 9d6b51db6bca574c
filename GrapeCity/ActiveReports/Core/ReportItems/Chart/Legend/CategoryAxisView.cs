/*
 * Defines a category axis view that measures and clips like a base chart axis but draws no tick
 * labels, tick marks, grid/label views or unit label, because each of those factories returns
 * null. Its title is an AxisLabelView, and both the clip rectangle and the visibility check take
 * that title's rectangle into account. The label and axis positions are narrowed to fixed table
 * entries. The view also holds a CategoryValue that callers get and set.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ExpressionInfo;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CategoryAxisView : ChartAxis2<CoordinateSystemView2>, AxisView2, ILabelAxisView, IAxisView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IIdentifiableView, IDimensionApplier, IAxisModel, ITickBuilder, ILabelTraversal, ChartSeries4
	{
		/// <summary>
		/// Starts as null in the constructor and changes only through _setCategoryValue.
		/// </summary>
		private CategoryValue categoryValue;

		public CategoryAxisView(CoordinateSystemView2 coordinateSystemView, ILayoutContext layoutContext)
			: base(coordinateSystemView, layoutContext)
		{
			categoryValue = null;
		}

		public override IAxisSizeMeasure _measure(IChartRenderer renderer, ISize available)
		{
			ISize size = GeometryFactory.buildSize(available.width, available.height);
			IAxisSizeMeasure measure = base._measure(renderer, available);
			// The base measurement is kept except for two parts. The lines height is reduced by
			// the title size's width, and the title size is replaced by the result of pxz over a
			// copy of the available size.
			ISize linesSize = GeometryFactory.buildSize(measure._linesSize.width, measure._linesSize.height - measure._titleSize.width);
			ISize titleSize = this.pxz(renderer, size);
			return new ChartSizes(measure.Size, linesSize, measure._lablesSize, measure._labelSize, titleSize);
		}

		protected override ITitleView CreateTitleView()
		{
			return new AxisLabelView(this);
		}

		protected override ITreeLevelNode CreateTickLabel(string text, double value, List<ChartValue> values)
		{
			return null;
		}

		protected override IRotateLineHolder CreateTickMarks(double start, double end, IStyle2 style)
		{
			return null;
		}

		protected override IGridLineView CreateLabelView(double value, bool major, IPoint2 start, IPoint2 end)
		{
			return null;
		}

		protected override IRotatedLabelView CreateUnitLabelView()
		{
			return null;
		}

		protected override IRectangle GetClipRectangle()
		{
			IRectangle clip = base.GetClipRectangle();
			if (clip == null)
			{
				return null;
			}
			ITitleView titleView = this._titleView();
			if (titleView == null)
			{
				return clip;
			}
			// The union is needed so the title drawn beside the axis is not clipped away.
			IRectangle[] array = new IRectangle[EmbeddedArrays.GetInt(2)];
			array[EmbeddedArrays.GetInt(0)] = clip;
			array[EmbeddedArrays.GetInt(1)] = titleView._rectangle();
			return RectangleHelper._unionOfRectangles(array);
		}

		public override AxisPosition? _labels()
		{
			AxisPosition? labels = base._labels();
			// Only one table-indexed position is passed through, and every other result, including
			// null, becomes null.
			if (labels == (AxisPosition)EmbeddedArrays.GetInt(0))
			{
				return (AxisPosition)EmbeddedArrays.GetInt(0);
			}
			return null;
		}

		public override AxisPosition _position()
		{
			// A base position of 0 maps to one table entry, and any other position maps to a
			// second one.
			if ((int)base._position() == 0)
			{
				return (AxisPosition)EmbeddedArrays.GetInt(0);
			}
			return (AxisPosition)EmbeddedArrays.GetInt(2);
		}

		protected override double? __n5b26a8476570decd62b86e54()
		{
			return null;
		}

		public override bool _isVisible()
		{
			IRectangle rectangle = this._rectangle();
			// An axis with a non-zero area defers to the base. A zero-area axis still defers to
			// the base when it has a title of non-zero size, so a visible title can keep an empty
			// axis visible.
			if (rectangle.width != EmbeddedArrays.GetDouble(0) && rectangle.height != EmbeddedArrays.GetDouble(0))
			{
				return base._isVisible();
			}
			ITitleView titleView = this._titleView();
			if (titleView == null
				|| titleView._rectangle().width == EmbeddedArrays.GetDouble(0)
				|| titleView._rectangle().height == EmbeddedArrays.GetDouble(0))
			{
				return EmbeddedArrays.GetInt(0) != 0;
			}
			return base._isVisible();
		}

		public IRectangle _getAxisLineRectangle()
		{
			// This reads the rectangle of labelLayout, not the axis's own rectangle.
			return this.labelLayout._rectangle();
		}

		public CategoryValue _getCategoryValue()
		{
			return this.categoryValue;
		}

		public void _setCategoryValue(CategoryValue value)
		{
			this.categoryValue = value;
		}
	}
}
