/*
 * Lays out and draws one point as a legend-like entry: an optional symbol on the left, followed by
 * the point's value as text. The constructor and ResetLayoutData cache the symbol definition, the
 * number and its format from the model. _measure reports the size of symbol, gap and text, and
 * _drawShape places the symbol and text inside the rectangle given through _setRect. During update
 * animations, the cached number is interpolated between two NumberValueModel caches. Hit testing
 * and adorners also work from that same rectangle.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
	using global::System.Collections.Generic;
	using global::System.Diagnostics;
	using global::System.Linq;
	using global::System;
	using global::GrapeCity.DataVisualization.Chart;
	using global::GrapeCity.DataVisualization.Chart.Option;
	using global::GrapeCity.DataVisualization.Chart.Style.Fill;
	using global::GrapeCity.DataVisualization.Chart.Style.Stroke;
	using global::GrapeCity.DataVisualization.Chart.StyleEditor;
	using global::GrapeCity.DataVisualization.Options;
	/// <summary>
	/// The view is its own shape drawer (_getGraphicsShape returns this), so RenderContent ends up
	/// in _drawShape using the rectangle stored by _setRect.
	/// </summary>
	internal class SymbolDataPoint : CartesianPointView<ICartesianSeriesView, CartesianPointData, IPointStyleBuilder>, ChartPointView, IPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, IBoundable, IBoundingRectangleProvider, IEvaluationContext, ITokenValueProvider, IIdentifierResolver, ITemplateFormatter, ISwapAxesProvider, IAxisModeProvider, IShapeView, IUpdateAnimatedView, ICachedShapeView, INumberLabelView, DefaultShapeSource, IRectShape, IShapeDrawer, IStyleProvider, DataBinding, IPointModel, ISymbolShapeView {
		/// <summary>
		/// Built once from the plot's plugin collection and shared by _measure and _drawShape, so
		/// the measured text and the drawn text are formatted the same way.
		/// </summary>
		private readonly IValueFormatter formatter;
		/// <summary>
		/// Stays unset until _setRect is called, and _getBoundingRectangle returns null in that
		/// state.
		/// </summary>
		private IRectangle rect;
		private ISymbolDefinition symbolDefinition;
		/// <summary>
		/// Loaded from the model, overwritten with interpolated values by _runUpdateAnimation, and
		/// reloaded from the model by ResetLayoutData.
		/// </summary>
		private double? number;
		private string numberFormat;
		private double? xOffsetValue;
		private double? yOffsetValue;
		/// <summary>
		/// formatter is built first, then the symbol definition, the number and its format,
		/// mirroring the refresh done in ResetLayoutData.
		/// </summary>
		public SymbolDataPoint(ICartesianSeriesView seriesView, CartesianPointData data, int index) : base(seriesView, data, index) {
			formatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, GetCartesianPlotView()._getPlotDefinition()._pluginCollection);
			symbolDefinition = CreateSymbolDefinition();
			number = model._value();
			numberFormat = GetValueFormat();
		}

		public IShapeDrawer _getGraphicsShape() {
			return this;
		}
		public IRectangle _getRect() {
			return rect;
		}
		public void _setRect(IRectangle value) {
			rect = value;
		}
		public string _getDefaultShape() {
			return "";
		}
		public ISymbolDefinition? _getSymbolDef() {
			return symbolDefinition;
		}
		public double? _getNumber() {
			return number;
		}
		public string? _getFormat() {
			return numberFormat;
		}
		/// <summary>
		/// A supplied formatter takes precedence and also receives a null number, converted through
		/// DataValueConverter. Without a formatter, a null number yields an empty string.
		/// </summary>
		public string _getText(IValueFormatter? valueFormatter) {
			if (valueFormatter != null) {
				return valueFormatter.format(numberFormat, DataValueConverter._fromNumberOrNull(number), null);
			}
			if (number == null) {
				return "";
			}
			return NumberExtensions.toString(number);
		}
		/// <summary>
		/// The builder's color is applied as both fill and stroke, then the calculated style is
		/// layered on. Any external fill or stroke is applied last, so it wins over both.
		/// </summary>
		public IStyle2 _getSymbolStyle(IRenderContext? context) {
			IStyle2 style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
			IColor fill = GetColorBuilder()._buildColor(this);
			StyleBuilder._applyFill(style, fill);
			StyleBuilder._applyStroke(style, fill);
			StyleBuilder._applyStyle(style, _calculateStyle(context));
			if (_externalStyle != null) {
				if (_externalStyle.fill != null) {
					StyleBuilder._applyFill(style, _externalStyle.fill);
				}
				if (_externalStyle.stroke != null) {
					StyleBuilder._applyStroke(style, _externalStyle.stroke);
				}
			}
			return style;
		}
		/// <summary>
		/// Starts from an empty text style and applies the full calculated style.
		/// ApplyExternalStyle can then copy a solid external fill into the text color.
		/// </summary>
		public IStyle2 _getStyle(IRenderContext? context) {
			IStyle2 result = StyleBuilder._buildTextStyle(null, null, "", "");
			StyleBuilder._applyAllStyle(result, _calculateStyle(context));
			ApplyExternalStyle(result);
			return result;
		}
		/// <summary>
		/// Example: rect left 0, width 100; text 60x12; symbol 10x10. The symbol area is left 0,
		/// top 1 (vertically centred on the text line), width 40, height 10. FitSquare turns this
		/// into 10x10 at left 15, and the text rect then moves to left 10 plus the gap with width
		/// 90.
		/// </summary>
		public void _drawShape(IChartRenderer renderer, IRenderContext context) {
			renderer.beginTransform();
			StyleBuilder._clearAllStyle(renderer);
			StyleBuilder._applyAllStyle(renderer, _getStyle(context));
			IRectangle textRect = _getRect().clone();
			string text = _getText(formatter);
			if (_getSymbolDef() != null) {
				ISize textSize = renderer.measureSingleLineString(text);
				ISize symbolSize = GetSymbolSize(textSize);
				IRectangle symbolRect = FitSquare(GeometryFactory.buildRectangle(textRect.left, textRect.top + (textSize.height - symbolSize.height) / 2, textRect.width - textSize.width, symbolSize.height));
				renderer.beginTransform();
				StyleBuilder._clearStyle(renderer);
				_getSymbolDef()!.createSymbol(symbolRect, _getSymbolStyle(context), null, null).render(renderer, context);
				renderer.restoreTransform();
				textRect.left += symbolSize.width + EmbeddedArrays.GetDouble(28);
				textRect.width -= symbolSize.width;
			}
			// Only the text rectangle is scaled on hover; the symbol has already been drawn at its
			// unscaled size.
			if (_isHover()) {
				textRect = RectangleHelper._scaleRectangle(textRect, _scale);
			}
			renderer.drawMultiLineString(text, textRect, TextOverflow.Clip, HAlign.Center, null, null, null);
			renderer.restoreTransform();
		}
		/// <summary>
		/// Snapshots this view so the current number can serve as an animation endpoint.
		/// </summary>
		public IAnimationCache _getCache() {
			return new NumberValueModel(this);
		}
		/// <summary>
		/// With no starting cache, the number animates from 0 toward the target value. Otherwise
		/// both caches must hold numbers, or the current number is left unchanged. Adorners are
		/// rebuilt after each change because they follow the bounds.
		/// </summary>
		public void _runUpdateAnimation(IAnimationCache? from, IAnimationCache? to, double progress) {
			if (from == null) {
				if (to is INumberValueModel target) {
					double? targetNumber = target._getNumber();
					if (targetNumber.HasValue) {
						number = ChartInterpolation.InterpolateValue(0.0, targetNumber.Value, progress);
						ResetAdornerLocations();
					}
				}
				return;
			}
			if (to is INumberValueModel toModel && from is INumberValueModel fromModel) {
				double? start = fromModel._getNumber();
				double? end = toModel._getNumber();
				if (start.HasValue && end.HasValue) {
					number = ChartInterpolation.InterpolateValue(start.Value, end.Value, progress);
					ResetAdornerLocations();
				}
			}
		}
		/// <summary>
		/// Returns the format of the field behind the y-value encoding, whether that is a
		/// value-field or a data-field encoding. In every other case it returns null.
		/// </summary>
		private string? GetValueFormat() {
			IFilterableEncoding definition = GetCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition();
			if (definition != null) {
				IDataFieldDefinition? field = null;
				if (definition is IValueFieldEncoding) {
					field = ((IValueFieldEncoding)definition)._fieldDefinition;
				} else if (definition is IDataFieldEncoding) {
					field = ((IDataFieldEncoding)definition)._getDataFieldDefinition();
				}
				if (field != null && field._format != null) {
					return field._format;
				}
			}
			return null;
		}
		/// <summary>
		/// Two rule action names set xOffset and yOffset. String values are parsed as numbers, null
		/// clears the offset, and other values are converted; any other name goes to the base
		/// class.
		/// </summary>
		protected override void SetRuleActionValue(string name, object value) {
			if (name == ResourceStrings.LookupString("", 58377)) {
				if (HashHelper._anyObjectIsString(value)) {
					xOffset = HashHelper._parseStringToNumber(HashHelper._anyObjectToString(value));
					return;
				}
				xOffset = value != null ? HashHelper._anyObjectToNumber(value) : (double?)null;
				return;
			}
			if (name == ResourceStrings.LookupString("", 63627)) {
				if (HashHelper._anyObjectIsString(value)) {
					yOffset = HashHelper._parseStringToNumber(HashHelper._anyObjectToString(value));
					return;
				}
				yOffset = value != null ? HashHelper._anyObjectToNumber(value) : (double?)null;
				return;
			}
			base.SetRuleActionValue(name, value);
		}
		/// <summary>
		/// Returns the four corners clockwise from top-left. The bounds are a clone, so widening a
		/// zero or negative size to 2 keeps the corners apart without altering rect.
		/// </summary>
		protected override List<IPoint2> CreateAdornerLocations() {
			List<IPoint2> result = new List<IPoint2>();
			IRectangle bounds = _getBoundingRectangle();
			if (bounds.width <= 0) {
				bounds.width = 2;
			}
			if (bounds.height <= 0) {
				bounds.height = 2;
			}
			ArrayExtensions.Append(result, new IPoint2[] { GeometryFactory.buildPoint(bounds.left, bounds.top) });
			ArrayExtensions.Append(result, new IPoint2[] { GeometryFactory.buildPoint(bounds.right, bounds.top) });
			ArrayExtensions.Append(result, new IPoint2[] { GeometryFactory.buildPoint(bounds.right, bounds.bottom) });
			ArrayExtensions.Append(result, new IPoint2[] { GeometryFactory.buildPoint(bounds.left, bounds.bottom) });
			return result;
		}
		public override IRectangle? _getBoundingRectangle() {
			if (_getRect() == null) {
				return null;
			}
			return _getRect().clone();
		}
		/// <summary>
		/// An unrotated rectangle centred on rect, with the same width and height.
		/// </summary>
		public override IShape? _shape() {
			return new RotatedRectangle(_getRect().center.x, _getRect().center.y, _getRect().width, _getRect().height, 0);
		}
		public override IChartElement3? parent {
			get {
				return _getCartesianSeriesView();
			}
		}
		public double? xOffset {
			get {
				return xOffsetValue;
			}
			set {
				xOffsetValue = value;
			}
		}
		public double? yOffset {
			get {
				return yOffsetValue;
			}
			set {
				yOffsetValue = value;
			}
		}
		/// <summary>
		/// A single agent that anchors overlay items to this point's rectangle.
		/// </summary>
		public override AttachmentAgentRegistry _getAttachmentAgentManager() {
			AttachmentAgent[] agents = new AttachmentAgent[1];
			agents[0] = new RectAttachmentProvider(this, _overlayItemViews());
			return new AttachmentAgentRegistry(agents);
		}
		/// <summary>
		/// Produces a symbol only when the plot shows symbols. An aggregate value is computed only
		/// for an aggregate-field shape encoding. The policy then chooses among the style shape,
		/// the legend shape and the empty default shape.
		/// </summary>
		private ISymbolDefinition? CreateSymbolDefinition() {
			CartesianPlotView2 plotView = _getPlotView() as CartesianPlotView2;
			if (plotView.showSymbol()) {
				SeriesDefinition definition = plotView._getCartesianPlotDefinition();
				ChartValue aggregate = null;
				ILegendDefinition2 shapeEncodingDef = definition._getGenericEncodingsDefinition()._getShapeEncodingDefinition();
				if (shapeEncodingDef is IAggregateFieldLegendEncoding) {
					IAggregateFieldLegendEncoding aggregateEncoding = (IAggregateFieldLegendEncoding)shapeEncodingDef;
					aggregate = _getAggregateValue(aggregateEncoding._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), aggregateEncoding._getAggregateFieldLegendEncodingDefinition()._aggregate);
				}
				string styleShape = _getStyleSymbolShape();
				string legendShape = _getLegendShape();
				string defaultShape = _getDefaultShape();
				return SymbolDefinitionGetPolicy.defaultSymbolDefinitionGetPolicy().getSymbolDefinition(definition._getSymbolDefinitionProviderList(), aggregate, styleShape, legendShape, defaultShape);
			}
			return null;
		}
		public IDimensionValue? _getXDimensionValue() {
			return model._xValue();
		}
		/// <summary>
		/// Width is symbol plus text, plus the gap only when a symbol exists; height is the larger
		/// of the two. With text 60x12 and symbol 10x10, this gives 70 plus the gap by 12. The
		/// fresh RenderState means hover state does not affect the measured size.
		/// </summary>
		public IMeasureResult? _measure(IChartRenderer renderer, ISize? availableSize) {
			renderer.beginTransform();
			StyleBuilder._clearAllStyle(renderer);
			StyleBuilder._applyAllStyle(renderer, _getStyle(new RenderState()));
			ISize textSize = renderer.measureSingleLineString(_getText(formatter));
			ISize symbolSize = _getSymbolDef() != null ? GetSymbolSize(textSize) : GeometryFactory.buildSize(0, 0);
			renderer.restoreTransform();
			return new MeasureResult(GeometryFactory.buildSize(symbolSize.width + textSize.width + (symbolSize.width > 0 ? EmbeddedArrays.GetDouble(28) : 0), MathHelper.Max(symbolSize.height, textSize.height)));
		}
		/// <summary>
		/// Recomputes all cached values from the model, discarding any interpolated number left by
		/// an animation.
		/// </summary>
		protected override void ResetLayoutData(IChartRenderer renderer, IRenderContext context) {
			base.ResetLayoutData(renderer, context);
			symbolDefinition = CreateSymbolDefinition();
			number = model._value();
			numberFormat = GetValueFormat();
			ResetAdornerLocations();
		}
		protected override IGraphicsShape CreateBackgroundShape() {
			return PlotRectangleBackgroundLayout._defaultPolicy._layoutBackground(this);
		}
		/// <summary>
		/// Returns the largest square centred in the area. For example, 40x10 at left 0 becomes
		/// 10x10 at left 15, and a tall area is centred vertically instead.
		/// </summary>
		private IRectangle FitSquare(IRectangle area) {
			IRectangle result = area.clone();
			double size = (area.width < area.height) ? area.width : area.height;
			if (area.width > area.height) {
				result.left = area.left + (area.width - area.height) / 2;
			} else if (area.height > area.width) {
				result.top = area.top + (area.height - area.width) / 2;
			}
			result.height = size;
			result.width = size;
			return result;
		}
		protected override void RenderContent(IChartRenderer renderer, IRenderContext context) {
			_getGraphicsShape()._drawShape(renderer, context);
		}
		/// <summary>
		/// Without measurable text, the base width is a constant; otherwise it is proportional to
		/// the text height. That width is scaled by the style's symbol size relative to a reference
		/// size, and the result is always square.
		/// </summary>
		private ISize GetSymbolSize(ISize textSize) {
			double width = EmbeddedArrays.GetDouble(35);
			double referenceSize = EmbeddedArrays.GetDouble(29);
			if (textSize.height > 0) {
				width = textSize.height * EmbeddedArrays.GetDouble(56);
			}
			double symbolSizeEncoding = _getStyleSymbolSize();
			width = width * symbolSizeEncoding / referenceSize;
			return GeometryFactory.buildSize(width, width);
		}
		/// <summary>
		/// When the external style sets a fill or a fill opacity, the solid fill color and the
		/// opacity are mirrored onto the text so the value text matches the symbol.
		/// </summary>
		protected override void ApplyExternalStyle(IStyle2 style) {
			base.ApplyExternalStyle(style);
			if (_externalStyle != null) {
				if (_externalStyle.fill != null && style.fill is ISolidColor) {
					style.textFill = (style.fill as ChartColor).color;
				}
				if (_externalStyle.fillOpacity.HasValue) {
					style.textOpacity = style.fillOpacity;
				}
			}
		}
		/// <summary>
		/// A value outside the axes' range hides the point regardless of the base class result.
		/// </summary>
		public override bool _isVisible() {
			if (valueIsOutOfAxesRange) {
				return false;
			}
			return base._isVisible();
		}
		/// <summary>
		/// Matches only on this view's z level with the point inside rect. A supplied predicate can
		/// still reject the result, in which case null is returned.
		/// </summary>
		public override IHitTestResult? _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> predicate) {
			if (_zLevel != zLevel) {
				return null;
			}
			IRectangle? childRect = _getRect();
			if (childRect != null && childRect.contains(point)) {
				IHitTestResult result = CreatePointView(point, null);
				if (predicate != null && !predicate.predicate(result)) {
					return null;
				}
				return result;
			}
			return null;
		}
	}
}
