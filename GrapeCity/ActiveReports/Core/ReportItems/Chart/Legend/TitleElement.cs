/*
 * Chart element that measures, lays out, renders and hit-tests one text label built from the title
 * text of its options. Overflow and alignment come from the title's text style, falling back to
 * the chart-wide text style. The label style applies the chart-wide text style first and then the
 * title's own. The TextLabelShape is built lazily and cached, so measuring, layout and rendering
 * all work on one instance. _measure turns the width, height and max-height options into a size,
 * lets the base class measure, then applies the requested width and the height limits.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
internal class TitleElement : BorderedChartItem<IChartView>, FooterView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IBoundable, IMeasurable, ILayoutable, ITitleElement, IShapesContainer
{
	private ITextView textView;

	private IStyle2 labelStyle;

	protected readonly IFooter titleOptions;

	public TitleElement(IChartView owner, IFooter options) : base(owner)
	{
		titleOptions = options;
	}

	protected IChartConfig GetDvConfigOption()
	{
		return _owner._getDefinition()._dvConfigOption;
	}

	public IShape _shape()
	{
		// The shape is a RotatedRectangle built from the center and size of the element's current
		// rectangle.
		return new RotatedRectangle(_getRectangle().center.x, _getRectangle().center.y, _getRectangle().width, _getRectangle().height, EmbeddedArrays.GetDouble(0));
	}

	private string GetTitle()
	{
		return titleOptions.title;
	}

	protected override string GetGroupName()
	{
		return ResourceStrings.LookupString("", 60663);
	}

	public TextOverflow _textOverflow()
	{
		// Uses the title's own overflow first, then the chart config's text style, and finally a
		// stored default enum value when neither sets one.
		TextOverflow? overflow = titleOptions.textStyle == null ? default(TextOverflow?) : titleOptions.textStyle.overflow;
		if (!overflow.HasValue)
		{
			if (GetDvConfigOption().textStyle != null)
			{
				overflow = GetDvConfigOption().textStyle.overflow;
			}
		}
		return EnumHelper._toNonNullEnum<TextOverflow>(overflow, (TextOverflow)EmbeddedArrays.GetInt(2));
	}

	private HAlign? GetAlignment()
	{
		// Follows the same fallback as _textOverflow, but supplies no default, so the result stays
		// null when neither text style sets an alignment.
		HAlign? alignment = titleOptions.textStyle == null ? default(HAlign?) : titleOptions.textStyle.alignment;
		if (!alignment.HasValue)
		{
			if (GetDvConfigOption().textStyle != null)
			{
				alignment = GetDvConfigOption().textStyle.alignment;
			}
		}
		return alignment;
	}

	private IStyle2 GetLabelStyle()
	{
		// Built once and cached, with the chart-wide text style applied before the title's own.
		if (labelStyle == null)
		{
			IStyle2 style = StyleBuilder._buildStyle(default(double?), null, default(double?), null, default(double?), null, default(bool?));
			ChartStyleConverter._applyTextStyleOption(style, GetDvConfigOption().textStyle);
			ChartStyleConverter._applyTextStyleOption(style, titleOptions.textStyle);
			labelStyle = style;
		}
		return labelStyle;
	}

	protected ITextView CreateLayoutBox()
	{
		// Created on the first call and reused by measuring, layout and rendering, so all three
		// work on the same label instance.
		if ((textView == null ? 0 : 1) == 0)
		{
			textView = new TextLabelShape(this, GetTitle(), _textOverflow(), titleOptions.padding, titleOptions.hAlign, titleOptions.vAlign, GetLabelStyle(), null, GetAlignment(), null);
		}
		return textView;
	}

	public override IMeasureResult _measure(IChartRenderer renderer, ISize available)
	{
		double maxHeight = EmbeddedArrays.GetDouble(31);
		// The width option has three forms. A special HeaderFooterWidthOptionType value sets
		// autoWidth, a second form gives an absolute width, and a third gives a fraction of the
		// available width, so 0.5 of 400 gives 200.
		ValueOption widthOption = titleOptions.width;
		double width = available.width;
		bool autoWidth = (byte)EmbeddedArrays.GetInt(0) != 0;
		if (widthOption != null)
		{
			if ((int)widthOption.Type == EmbeddedArrays.GetInt(19))
			{
				if (EnumHelper._equalWithEnum<HeaderFooterWidthOptionType>(widthOption.value, (HeaderFooterWidthOptionType)EmbeddedArrays.GetInt(0)))
				{
					width = EmbeddedArrays.GetDouble(31);
					autoWidth = (byte)EmbeddedArrays.GetInt(1) != 0;
				}
			}
			else if ((int)widthOption.Type == EmbeddedArrays.GetInt(14))
			{
				width = (double)widthOption.value;
			}
			else if ((int)widthOption.Type == EmbeddedArrays.GetInt(2))
			{
				width = (double)widthOption.value * available.width;
			}
		}
		ValueOption maxHeightOption = titleOptions.maxHeight;
		ValueOption heightOption = titleOptions.height;
		bool fixedHeight = (byte)EmbeddedArrays.GetInt(0) != 0;
		double height = available.height;
		// A max-height option takes priority over height and sets both the height passed to the
		// base and the cap. A plain height option instead sets height and marks it as fixedHeight.
		if (maxHeightOption == null)
		{
			if (heightOption != null)
			{
				if ((int)heightOption.Type == EmbeddedArrays.GetInt(2))
				{
					height = (double)heightOption.value * available.height;
					fixedHeight = (byte)EmbeddedArrays.GetInt(1) != 0;
				}
				else if ((int)heightOption.Type == EmbeddedArrays.GetInt(14))
				{
					height = (double)heightOption.value;
					fixedHeight = (byte)EmbeddedArrays.GetInt(1) != 0;
				}
			}
		}
		else if ((int)maxHeightOption.Type == EmbeddedArrays.GetInt(2))
		{
			height = maxHeight = (double)maxHeightOption.value * available.height;
		}
		else if ((int)maxHeightOption.Type == EmbeddedArrays.GetInt(14))
		{
			height = maxHeight = (double)maxHeightOption.value;
		}
		IMeasureResult result = base._measure(renderer, GeometryFactory.buildSize(width, height));
		// Unless the auto branch changed autoWidth, the requested width replaces the measured one.
		if (!autoWidth)
		{
			result.Size.width = width;
		}
		// The cap is checked before fixedHeight, so a fixed height is applied only when the
		// measured height is within maxHeight.
		if (result.Size.height > maxHeight)
		{
			result.Size.height = maxHeight;
		}
		else if (fixedHeight)
		{
			result.Size.height = height;
		}
		return result;
	}

	protected override IMeasureResult MeasureDefault(IChartRenderer renderer, ISize available)
	{
		return CreateLayoutBox()._measure(renderer, available);
	}

	protected override void OnLayoutComplete(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
	{
		CreateLayoutBox()._layout(renderer, bounds, context);
	}

	protected override void RenderContent(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
	{
		// The closure carries this element and the context, so the drawGroup callback can render
		// the label with them later.
		RenderClosure closure = new RenderClosure();
		closure.owner = this;
		closure.drawContext = context;
		IRectangle rectangle = _getRectangle().clone();
		IShapeRegion region = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(rectangle.left, rectangle.top, rectangle.width, rectangle.height);
		// When the context's current z-level differs from this element's, the label is drawn
		// directly with no group. Otherwise it is drawn through drawGroup with a region matching
		// the element's rectangle.
		if (_zLevel != closure.drawContext._currentZLevel)
		{
			CreateLayoutBox()._render(renderer, closure.drawContext);
			return;
		}
		renderer.drawGroup(null, region, null, new ChartViewAction(closure.RenderWithContext));
	}

	public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
	{
		// Elements on another z-level never report a hit. A point inside the rectangle is returned
		// as a hit unless the filter rejects it, and points outside fall through to the base
		// class.
		if (_zLevel != zLevel)
		{
			return null;
		}
		IRectangle rectangle = _getRectangle();
		if (rectangle != null && rectangle.contains(point))
		{
			IHitTestResult result = new ChartPointElement(point, this, this, (ElementType)EmbeddedArrays.GetInt(2), null);
			if (filter != null && !filter.predicate(result))
			{
				return null;
			}
			return result;
		}
		return base._hitTest(point, zLevel, filter);
	}

	protected override IStyle2 _getStyle()
	{
		if ((Style == null ? 0 : 1) == 0)
		{
			Style = StyleBuilder._buildStyle(default(double?), null, default(double?), null, default(double?), null, default(bool?));
			StyleBuilder._applyFill(Style, ChartColor._none());
			StyleBuilder._applyStyle(Style, ChartDefaults._defaultBorderStyle());
			ChartStyleConverter._applyStyleOption(Style, GetDvConfigOption().style);
			ChartStyleConverter._applyStyleOption(Style, titleOptions.style);
		}
		return Style;
	}

	public string title
	{
		get
		{
			return GetTitle();
		}
	}

	public List<IShape> shapes
	{
		get
		{
			return new List<IShape>(){_shape()};
		}
	}

	public ElementType ElementKind
	{
		get
		{
			return (ElementType)EmbeddedArrays.GetInt(2);
		}
	}

	public IChartElement3 parent
	{
		get
		{
			return _owner;
		}
	}

	public override IInterfaceQueryable queryInterface(string name)
	{
		// Returns itself for five interface names taken from ResourceStrings and defers every
		// other name to the base class.
		if (name == ResourceStrings.LookupString("", 62005) || name == ResourceStrings.LookupString("", 60908) || name == ResourceStrings.LookupString("", 61210) || name == ResourceStrings.LookupString("", 57823) || name == ResourceStrings.LookupString("", 61981))
		{
			return this;
		}
		return base.queryInterface(name);
	}

	private sealed class RenderClosure
	{
		public TitleElement owner;

		public IRenderContext drawContext;

		internal void RenderWithContext(IChartRenderer renderer)
		{
			owner.CreateLayoutBox()._render(renderer, drawContext);
		}
	}
}
}
