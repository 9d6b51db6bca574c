/*
 * Lays out and draws one text label through a TextLabel measurer that is created when first
 * needed. The label's size is the measured size, clipped to the available space. The measurer's
 * text style is layered as black defaults, then the constructor style, then the external style.
 * Layout stores the measurer's shapes for the final bounds, and drawing restyles each shape,
 * adding the hover style while hovered, before drawing it.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class TextLabelShape : BorderedChartItem<IView>, ITextView, IBoundable, IView, IInterfaceQueryable, IHoverable, IMeasurable, ILayoutable
	{
		private readonly TextOverflow overflow;

		private readonly PaddingOption padding;

		private readonly HAlign hAlign;

		private readonly VAlign vAlign;

		private readonly HAlign? textHAlign;

		private readonly List<string> tokens;

		private readonly IStyle2 style;

		private readonly IStyle2 hoverStyle;

		private bool isHover;

		private ITextMeasurer measurer;

		private IMeasureResult measureInfo;

		private string text;

		private IStyle2 externalStyle;

		private List<ITextShape> shapes = new List<ITextShape>();

		public string Text
		{
			get
			{
				return text;
			}
			private set
			{
				text = value;
			}
		}

		public IStyle2 _externalStyle
		{
			get
			{
				return externalStyle;
			}
			set
			{
				if (externalStyle != value)
				{
					externalStyle = value;
					// Setting a different object makes GetMeasurer build a new TextLabel with the
					// new style. Only a reference change is checked, so changing the same object
					// in place keeps the old measurer.
					measurer = null;
				}
			}
		}

		public TextLabelShape(IView parent, string text, TextOverflow overflow = TextOverflow.Clip, PaddingOption padding = null, HAlign hAlign = HAlign.Center, VAlign vAlign = VAlign.Middle, IStyle2 style = null, IStyle2 hoverStyle = null, HAlign? textHAlign = null, List<string> tokens = null)
			: base(parent)
		{
			Text = text;
			externalStyle = null;
			this.overflow = overflow;
			this.padding = padding;
			this.hAlign = hAlign;
			this.vAlign = vAlign;
			this.textHAlign = textHAlign;
			this.tokens = tokens;
			this.style = style;
			this.hoverStyle = hoverStyle;
		}

		private ITextMeasurer GetMeasurer()
		{
			// Text and the layout options are fixed after construction, so only an external style
			// change makes this rebuild.
			if (measurer == null)
			{
				measurer = new TextLabel(Text, BuildTextStyle(), overflow, hAlign, vAlign, textHAlign, tokens);
			}
			return measurer;
		}

		public IMeasureResult _getMeasureInfo()
		{
			return measureInfo;
		}

		public bool _isHover()
		{
			return isHover;
		}

		public void _updateHover(bool hover)
		{
			// Only the flag changes; drawing reads it to decide whether the hover style is added.
			if (isHover != hover)
			{
				isHover = hover;
			}
		}

		public override IMeasureResult _measure(IChartRenderer renderer, ISize available)
		{
			// Null or empty text skips measuring entirely and records a 0×0 size.
			if (HashHelper._isNullOrEmptyString(Text))
			{
				measureInfo = new MeasureResult(GeometryFactory.buildSize(0.0, 0.0));
				return measureInfo;
			}
			measureInfo = base._measure(renderer, available);
			// Cloned so that clipping leaves the stored measureInfo with the unclipped size.
			ISize size = measureInfo.Size.clone();
			if (available != null)
			{
				// Example: available width 80, measured 120, gives 80; a negative available width
				// such as -5 gives 0.
				size.width = Math.Min(Math.Max(available.width, 0.0), size.width);
				size.height = Math.Min(Math.Max(available.height, 0.0), size.height);
			}
			return new MeasureResult(size);
		}

		protected override IMeasureResult MeasureDefault(IChartRenderer renderer, ISize available)
		{
			return GetMeasurer()._measure(renderer, available);
		}

		protected override string GetGroupName()
		{
			return "";
		}

		protected override PaddingOption GetMargin()
		{
			// The constructor's padding argument serves as this item's margin.
			return padding;
		}

		protected TextWritingMode GetTextWritingMode()
		{
			if (style != null && style.textWritingMode.HasValue)
			{
				// HasValue was already checked, so the fallback here is not reached.
				return EnumHelper._toNonNullEnum(style.textWritingMode, TextWritingMode.HorizontalTb);
			}
			return TextWritingMode.HorizontalTb;
		}

		protected override void OnLayoutComplete(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
		{
			// Until layout runs, shapes is empty and drawing adds no text.
			shapes = GetMeasurer()._buildGraphicsShapes(bounds);
		}

		protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer renderer, IRenderContext context)
		{
			base.__nb50c70715eb4c08cb9cacfe3(renderer, context);
			foreach (ITextShape shape in shapes)
			{
				var shapeStyle = shape._getStyle();
				ApplyShapeStyle(shapeStyle);
				shape.Draw(renderer);
			}
		}

		private IStyle2 BuildTextStyle()
		{
			// Defaults are black text, no fill and no stroke width. Later layers win, so the
			// external style overrides the constructor style.
			IStyle2 textStyle = StyleBuilder._buildTextStyle(null, null, "", "#000000");
			textStyle.fill = ChartColor._none();
			textStyle.stroke = new ChartColor("#000000");
			textStyle.strokeWidth = 0.0;
			StyleBuilder._applyAllStyle(textStyle, style);
			StyleBuilder._applyAllStyle(textStyle, _externalStyle);
			return textStyle;
		}

		private void ApplyShapeStyle(IStyle2 shapeStyle)
		{
			// Clearing first stops hover styling from an earlier draw from lingering after hover
			// ends.
			StyleBuilder._clearAllStyle(shapeStyle);
			StyleBuilder._applyAllStyle(shapeStyle, BuildTextStyle());
			if (_isHover() && hoverStyle != null)
			{
				StyleBuilder._applyAllStyle(shapeStyle, hoverStyle);
			}
		}

		protected override IStyle2 _getStyle()
		{
			// Built only once, layering the default border, then no fill, then the constructor
			// style. Later changes to the external style do not reach the border style.
			if (Style == null)
			{
				Style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
				StyleBuilder._applyStyle(Style, ChartDefaults._defaultBorderStyle());
				StyleBuilder._applyFill(Style, ChartColor._none());
				StyleBuilder._applyStyle(Style, style);
			}
			return Style;
		}
	}
}
