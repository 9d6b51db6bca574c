/*
 * Lays out and draws a boxed text annotation that can show a plot symbol to the left of its text.
 * LayoutAttachment measures the text against either the fixed width or the maximum width, sizes
 * the box to the taller of text and symbol plus stroke, and stores the symbol size and text on the
 * ISymbolShape transform info. RenderContent draws the text inside the inner area and stores the
 * symbol's rectangle in the render context. RenderOverlay reads that rectangle, draws the symbol
 * into it and clears it, so the symbol appears only if RenderContent stored a rectangle first.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class IRectangleBoxTextSymbolAnnotation : ChartAnnotation
	{
		/// <summary>
		/// Set through Text(); a null or empty value makes LayoutAttachment return without laying
		/// anything out.
		/// </summary>
		private string _text;
		private readonly PlotSymbolView _symbolView;
		private double _maxWidth;
		private readonly TextOverflow? _textOverflow;
		private readonly HAlign? _horizontalAlign;
		private double? _fixedWidth;

		public double? fixedWidth
		{
			get
			{
				return _fixedWidth;
			}
			set
			{
				// Only values above the embedded constant at index 0 are kept; anything else,
				// including null, clears the fixed width, so layout falls back to maxWidth.
				if (value.HasValue && value.GetValueOrDefault() > EmbeddedArrays.GetDouble(0))
				{
					_fixedWidth = value;
					return;
				}
				_fixedWidth = null;
			}
		}

		public double maxWidth
		{
			get
			{
				return _maxWidth;
			}
			set
			{
				// NaN or values not above the constant are ignored, which keeps the previous
				// width, at first the one set in the constructor.
				if (!NumberUtil.isNaN(value) && value > EmbeddedArrays.GetDouble(0))
				{
					_maxWidth = value;
				}
			}
		}

		/// <summary>
		/// Acts as both getter and setter: a non-null argument replaces the text, and the current
		/// text is returned either way, so Text() only reads.
		/// </summary>
		public string Text(string text = null)
		{
			if (text != null)
			{
				_text = text;
			}
			return _text;
		}

		protected override double GetInnerLeft()
		{
			double left = EmbeddedArrays.GetDouble(0);
			if (InnerPadding != null && InnerPadding.left != null)
			{
				left = InnerPadding.left.value;
			}
			// When a symbol is shown, the text start moves past the symbol's width plus a gap
			// constant; the size stored on the shape takes precedence over the symbol view's own
			// size.
			if (_symbolView._available())
			{
				ISymbolShape shape = _getMatrixTransformInfo() as ISymbolShape;
				if (shape._getSymbolSize() != null)
				{
					left += shape._getSymbolSize().width + EmbeddedArrays.GetDouble(28);
				}
				else
				{
					left += _symbolView.size.width + EmbeddedArrays.GetDouble(28);
				}
			}
			return left;
		}

		public IShapeOption symbol
		{
			get
			{
				return _symbolView.symbol;
			}
			set
			{
				_symbolView.symbol = value;
			}
		}

		public IRectangleBoxTextSymbolAnnotation(PaddingOption outerPadding, PaddingOption innerPadding, AnnotationPosition position, Placement placement, TextOverflow? textOverflow, HAlign? horizontalAlign) : base(outerPadding, innerPadding, position, placement, AnnotationAlign.Middle, AnnotationAlign.Start)
		{
			_maxWidth = EmbeddedArrays.GetDouble(31);
			_textOverflow = textOverflow;
			// The symbol view is created once here and never replaced, so the symbol property
			// always forwards to this instance.
			_symbolView = new PlotSymbolView(null);
			_horizontalAlign = horizontalAlign;
		}

		protected TextOverflow GetTextOverflow()
		{
			return EnumHelper._toNonNullEnum<TextOverflow>(_textOverflow, TextOverflow.Clip);
		}

		protected HAlign GetHorizontalAlign()
		{
			// An explicit alignment always wins; otherwise the overflow mode chooses the default,
			// Left for the enum's default value and Center for the others.
			if (GetTextOverflow() == default(TextOverflow))
			{
				return EnumHelper._toNonNullEnum<HAlign>(_horizontalAlign, HAlign.Left);
			}
			return EnumHelper._toNonNullEnum<HAlign>(_horizontalAlign, HAlign.Center);
		}

		protected override IRotatableShape CreateMatrixTransformInfo()
		{
			return new SymbolTextAnnotation();
		}

		protected override void LayoutAttachment(IChartRenderer renderer, IAttachmentAgent agent, IRenderContext context)
		{
			if (_text == null || _text == "")
			{
				return;
			}
			string text = _text;
			double symbolHeight = EmbeddedArrays.GetDouble(0);
			if (_symbolView._available())
			{
				symbolHeight = _symbolView.size.height;
			}
			double? fixedTextWidth = fixedWidth;
			// A fixed width sets the box width exactly; otherwise the width is the measured text
			// plus stroke, combined with maxWidth through MathHelper.huy. In both cases the text
			// is measured against the width less the stroke.
			if (fixedTextWidth.HasValue)
			{
				double boxWidth = fixedTextWidth.Value;
				IMultiLineMetrics measured = renderer.measureMultiLineString(text, boxWidth - GetStrokeWidth(), GetTextOverflow(), null);
				// The height is the larger of text and symbol so the symbol is not cut off. For
				// example, text 12 high with a 16-high symbol and stroke 1 gives height 17.
				double contentHeight = measured.size.height > symbolHeight ? measured.size.height : symbolHeight;
				width = boxWidth;
				height = contentHeight + GetStrokeWidth();
			}
			else
			{
				double widthLimit = maxWidth;
				IMultiLineMetrics measured = renderer.measureMultiLineString(text, widthLimit - GetStrokeWidth(), GetTextOverflow(), null);
				double contentHeight = measured.size.height > symbolHeight ? measured.size.height : symbolHeight;
				height = contentHeight + GetStrokeWidth();
				width = MathHelper.huy(measured.size.width + GetStrokeWidth(), widthLimit);
			}
			ISymbolShape shape = _getMatrixTransformInfo() as ISymbolShape;
			// Symbol size and text are copied onto the shape before base layout so that
			// GetInnerLeft and RenderContent can read them.
			shape._setSymbolSize(_symbolView.size.width, _symbolView.size.height);
			shape._setText(_text);
			base.LayoutAttachment(renderer, agent, context);
		}

		protected override void RenderOverlay(IChartRenderer renderer, IRenderContext context)
		{
			// Without a connection point nothing is drawn and any stored symbol rectangle is left
			// in the context.
			if (__transformInfo()._getConnectionPoint() == null)
			{
				return;
			}
			IRectangle symbolRect = context._textAnnotationSymbolRect;
			// The symbol is drawn only when RenderContent stored a rectangle with positive width
			// and height.
			if (_symbolView._available() && symbolRect != null && symbolRect.width > EmbeddedArrays.GetDouble(0) && symbolRect.height > EmbeddedArrays.GetDouble(0))
			{
				IStyle2 style = StyleBuilder._buildStyle(null, ResourceStrings.LookupString("", 59234), null, ResourceStrings.LookupString("", 59234), EmbeddedArrays.GetInt(1), null, null);
				ChartStyleConverter._applyStyleOption(style, symbol.style);
				renderer.drawGroup(null, null, matrixSource, new ChartViewAction(symbolRenderer =>
				{
					_symbolView._render(symbolRenderer, symbolRect, style);
				}));
			}
			// The rectangle is cleared after use so a later overlay pass on the same context does
			// not draw a symbol at an old position.
			if (symbolRect != null)
			{
				context._textAnnotationSymbolRect = null;
			}
		}

		protected override void RenderContent(IChartRenderer renderer, IRenderContext context)
		{
			ISymbolShape info = _getMatrixTransformInfo() as ISymbolShape;
			if (info._getText() == null || info._getConnectionPoint() == null)
			{
				return;
			}
			double strokeWidth = GetStrokeWidth();
			TextOverflow overflow = GetTextOverflow();
			// The content origin is offset by the stroke width divided by a constant, plus the
			// inner padding; GetInnerLeft also shifts it past the symbol.
			double top = DrawTop + strokeWidth / EmbeddedArrays.GetDouble(24) + GetInnerTop();
			double left = DrawLeft + strokeWidth / EmbeddedArrays.GetDouble(24) + GetInnerLeft();
			double textWidth = info._getWidth() - strokeWidth + EmbeddedArrays.GetDouble(61);
			double textHeight = info._getHeight() - strokeWidth + EmbeddedArrays.GetDouble(61);
			IMultiLineMetrics measured = renderer.measureMultiLineString(info._getText(), textWidth, overflow, null);
			// The text moves down by the spare height divided by the same constant, passed through
			// MathHelper.huv with the index-0 constant.
			double textTop = top + MathHelper.huv((textHeight - measured.size.height) / EmbeddedArrays.GetDouble(24), EmbeddedArrays.GetDouble(0));
			IRectangle rect = GeometryFactory.buildRectangle(left, textTop, textWidth, measured.size.height);
			// Base content is drawn before the size check, so the box is still drawn when the text
			// area has no room.
			base.RenderContent(renderer, context);
			if (textWidth <= EmbeddedArrays.GetDouble(0) || textHeight <= EmbeddedArrays.GetDouble(0))
			{
				return;
			}
			renderer.drawGroup(null, null, matrixSource, new ChartViewAction(groupRenderer =>
			{
				IRegion clipRegion = null;
				// A clip region is added only when the measured text is larger than the available
				// area.
				if (measured.size.width > textWidth || measured.size.height > textHeight)
				{
					clipRegion = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(left, top, textWidth, textHeight);
				}
				groupRenderer.drawGroup(null, clipRegion, null, new ChartViewAction(labelRenderer =>
				{
					labelRenderer.drawMultiLineString(info._getText(), rect, overflow, GetHorizontalAlign(), null, null, null);
				}));
				if (!_symbolView._available())
				{
					return;
				}
				// The symbol is offset vertically by the height difference divided by the same
				// constant. Its left edge uses only stroke and padding, not GetInnerLeft, so it
				// sits in the gap reserved before the text.
				double symbolTop = top + (textHeight - info._getSymbolSize().height) / EmbeddedArrays.GetDouble(24);
				double paddingLeft = EmbeddedArrays.GetDouble(0);
				if (InnerPadding != null && InnerPadding.left != null)
				{
					paddingLeft = InnerPadding.left.value;
				}
				// The rectangle is only stored here; RenderOverlay draws the symbol into it.
				context._textAnnotationSymbolRect = GeometryFactory.buildRectangle(DrawLeft + GetStrokeWidth() / EmbeddedArrays.GetDouble(24) + paddingLeft, symbolTop, info._getSymbolSize().width, info._getSymbolSize().height);
			}));
		}
	}
}
