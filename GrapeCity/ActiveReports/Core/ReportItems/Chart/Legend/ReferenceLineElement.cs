/*
 * Base view for one reference line in a cartesian plot. It holds the line's current value, shape
 * and label, and handles layout, rendering and hit tests. The owner pushes a value through
 * _updateData, which also resolves the legend and label templates through the template engine,
 * using this element as the token and identifier source. Layout and render both do nothing while
 * the value is null or NaN. Rendering takes two passes, chosen by context._renderLabel: one draws
 * the stroke and the other draws the label view created during layout.
 */
using System.Collections.Generic;

using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class ReferenceLineElement<TOption, TDefinition, TOwner> : CartesianViewBase<TOption, TDefinition, TOwner>, ItemView, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, CartesianReferenceLineOverlayHost, IEvaluationContext, ITokenValueProvider, IIdentifierResolver, ITemplateFormatter, IShapesContainer
where TOption : IReferenceLine where TDefinition : IOverlayDefinition where TOwner : IOverlayOwner, IDefinitionProvider<TDefinition>, IDataSource<TOption>
	{

		/// <summary>
		/// Starts as template text. The first _updateData with a usable value overwrites it with
		/// the resolved text, and later updates resolve that result again unless _label is given
		/// new text.
		/// </summary>
		private string label;
		private string legendLabel;
		/// <summary>
		/// Raw legend template. It is kept unresolved so that every update resolves legendLabel
		/// from it afresh, and being non-null is what makes _hasLegend true.
		/// </summary>
		private string legendText;
		private ReferenceLineLabel labelView;
		private readonly ILabelItem labelOption;
		private double ? currentValue;
		private readonly PointGroupDescriptor slice;
		/// <summary>
		/// Set at most once, by the first _injectLabelLayouter call.
		/// </summary>
		private LabelLayoutBase2 labelLayouter;
		private readonly PaletteColorHolder paletteColor;
		protected IPolylineShape2 shape;
		protected List<double> xs;
		protected List<double> ys;
		private readonly IValueFormatter stringFormatting;
		public ReferenceLineElement(TOwner owner, GroupView group, PointGroupDescriptor pointSlice) : base(owner, group)
		{
			slice = pointSlice;
			labelOption = GetOption().label;
			// The owner must also implement IOverlayItemView, or this cast throws.
			paletteColor = new PaletteColorHolder((IOverlayItemView)owner);
			stringFormatting = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, _owner._getOverlayDefinition()._pluginCollection);
		}

		/// <summary>
		/// Builds a new one-element list on each read. The element is null until shape has been
		/// assigned.
		/// </summary>
		public List<IShape> shapes
		{
			get
			{
				return new List<IShape>() { _shape() };
			}
		}

		public override void _initializeStyle()
		{
			paletteColor._applyPaletteColor();
		}

		public void _injectLabelLayouter(LabelLayoutBase2 layouter)
		{
			if (labelLayouter == null)
			{
				labelLayouter = layouter;
			}
		}

		public override ElementType ElementKind
		{
			get
			{
				return ElementType.referenceLine;
			}
		}

		public PointGroupDescriptor _slice()
		{
			return slice;
		}

		/// <summary>
		/// Works as both getter and setter. Passing null only reads, so this cannot clear the
		/// label.
		/// </summary>
		public string _label(string text = null)
		{
			if (text != null)
			{
				label = text;
			}

			return label;
		}

		public string _getLegendLabel()
		{
			return legendLabel;
		}

		/// <summary>
		/// The raw text serves as the legend label until the next _updateData replaces it with
		/// resolved text.
		/// </summary>
		public void _setLegendText(string text)
		{
			legendText = text;
			SetLegendLabel(text);
		}

		public double ? _value()
		{
			return currentValue;
		}

		public IShape _shape()
		{
			return shape;
		}

		/// <summary>
		/// A null or NaN value is still stored, which disables layout and rendering, but the labels
		/// keep their previous text.
		/// </summary>
		public void _updateData(double ? value)
		{
			currentValue = value;

			if (!currentValue.HasValue || NumberUtil.isNaN(currentValue))
			{
				return;
			}

			legendLabel = ResolveLabelText(legendText);
			label = ResolveLabelText(label);
		}

		public ReferenceLineLabel _labelView()
		{
			return labelView;
		}

		private void SetLegendLabel(string text)
		{
			legendLabel = text;
		}

		protected override void RenderCore(IChartRenderer renderer, IRenderContext context)
		{
			if (
			!currentValue.HasValue || NumberUtil.isNaN(currentValue))
			{
				return;
			}

			if (!context._renderLabel)
			{
				renderer.beginTransform();
				StyleBuilder._applyStyle(renderer, _getStyle());

				if (shape != null)
				{
					// The shape's points are fetched twice, once for the x list and once for the y
					// list. A two-point shape is then drawn as a single line, and any other count
					// as a polyline.
					List<double> pointXs = ArrayExtensions.Map(GeometryHelper2._getShapePoints(shape), point => point.x);

					List<double> pointYs = ArrayExtensions.Map(GeometryHelper2._getShapePoints(shape), point => point.y);

					if (pointXs.Count == 2)
					{
						renderer.drawLine(ArrayExtensions.Get<double>(pointXs, 0), ArrayExtensions.Get<double>(pointYs, 0), ArrayExtensions.Get<double>(pointXs, 1), ArrayExtensions.Get<double>(pointYs, 1));
					}
					else
					{
						renderer.drawLines(pointXs, pointYs);
					}
				}

				renderer.restoreTransform();
				return;
			}

			// Label pass. The label view exists only if a layout call created it.
			if (labelView != null)
			{
				labelView._render(renderer, context);
			}
		}

		public override void _layout(IChartRenderer renderer, IRenderContext context)
		{
			if (!currentValue.HasValue)
			{
				return;
			}

			if (NumberUtil.isNaN(currentValue))
			{
				return;
			}

			LayoutCore(renderer, context);

			// No label view is created without a layouter, so a line whose layouter was never
			// injected shows no label even when the label option says to display it.
			if (!ShouldDisplayLabel() || labelLayouter == null)
			{
				return;
			}

			if (labelView == null)
			{
				// CreateLabelView dereferences labelOption. It is reached only after
				// ShouldDisplayLabel has confirmed that labelOption is non-null.
				labelView = CreateLabelView();
			}

			labelLayouter.layout(renderer, context);
		}

		private ReferenceLineLabel CreateLabelView()
		{
			return new ReferenceLineLabel(this, _label(), labelOption.textStyle, labelOption.style);
		}

		public override bool _hasLegend()
		{
			return legendText != null;
		}

		/// <summary>
		/// True only when the label option exists, the label text is non-null and non-empty, and
		/// the option's display flag is set.
		/// </summary>
		private bool ShouldDisplayLabel()
		{
			if (labelOption != null)
			{
				if (_label() != null)
				{
					if (_label() != "")
					{
						return labelOption.display;
					}
				}
			}

			return false;
		}

		/// <summary>
		/// The template is parsed and evaluated with this element as context, so tokens resolve
		/// through getTokenValue. The evaluated text then goes through SplitTokens, and its parts
		/// are joined with no separator.
		/// </summary>
		private string ResolveLabelText(string text)
		{
			string template = text;

			if (template == null)
			{
				return null;
			}

			TemplateSyntaxEngine engine = TemplateSyntaxEngine._defaultSyntaxEngine();
			ITemplateExpression expression = engine.parse(template);

			string evaluated = engine.evaluate(expression, this, _owner._getOverlayDefinition()._getPlotDefinition()._plotConfigOption.plugins, _owner._getOverlayDefinition()._pluginCollection);

			List<string> parts = SplitTokens(evaluated);

			// SplitTokens always returns a list, and it is empty when evaluation yields null, so
			// that case produces "".
			if (parts != null)
			{
				return ArrayExtensions.Join<string>(parts, "");
			}

			return template;
		}

		private List<string> SplitTokens(string text)
		{
			List<string> parts = new List<string>();

			if (text != null)
			{
				// The text is cut on "@~", and each part is replaced by the concatenated values of
				// the tokens parsed from it. For example, two parts whose token values are "a" and
				// "b" join to "ab".
				parts = StringUtil.split(text, "@~");

				for (int index = 0; index < parts.Count; index++)
				{
					List<IKeyValuePair> tokens = TemplateToken._parse(ArrayExtensions.Get<string>(parts, index));
					string partText = "";

					foreach (IKeyValuePair token in tokens)
					{
						partText += token.value;
					}

					ArrayExtensions.Set<string>(parts, index, partText);
				}
			}

			return parts;
		}

		public IOverlayOwner _cartesianReferenceLineOverlayView()
		{
			return (IOverlayOwner)_owner;
		}

		/// <summary>
		/// The series colour is used only when the line is bound to a series view and has no legend
		/// entry. In every other case the palette's base colour is used.
		/// </summary>
		private IColor GetStrokeColor()
		{
			if (slice._seriesView() != null)
			{
				if (!_hasLegend())
				{
					ICartesianSeriesView seriesView = slice._seriesView();

					if (seriesView != null)
					{
						return seriesView._getSeriesColor();
					}
				}
			}

			return paletteColor._baseColor;
		}

		public double ? getStrokeWidth()
		{
			return _getStyle().strokeWidth;
		}

		public IStyle2 _getStyle()
		{
			double ? unsetValue = null;

			// The option style is applied first. The stroke colour fallback fills the stroke only
			// if it is still unset, and internalStyle is applied last, so it overrides both. Each
			// call builds a new style, so getStrokeWidth rebuilds it too.
			IStyle2 style = StyleBuilder._buildStrokeStyle(unsetValue, null, 1.0);

			ChartStyleConverter._applyStyleOption(style, GetOption().style);

			if (style.stroke == null)
			{
				style.stroke = GetStrokeColor();
			}

			ChartStyleConverter._applyStyleOption(style, internalStyle);

			return style;
		}

		public override IInterfaceQueryable queryInterface(string name)
		{
			if (name == "")
			{
				return this;
			}

			return base.queryInterface(name);
		}

		/// <summary>
		/// A z-level mismatch returns null without consulting the base. A stroke hit that the
		/// filter rejects also returns null rather than falling through to the base test.
		/// </summary>
		public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
		{
			if (_zLevel != zLevel)
			{
				return null;
			}

			if (GeometryHelper2._shapeStrokeContainsPoint(shape, point))
			{
				IHitTestResult result = new ChartPointElement(point, this, this, ElementType.referenceLine);

				if (filter != null)
				{
					if (filter.predicate(result) == false)
					{
						return null;
					}
				}

				return result;
			}

			return base._hitTest(point, zLevel, filter);
		}

		public List<double> XValues()
		{
			return xs;
		}

		public List<double> YValues()
		{
			return ys;
		}

		public string _getDefaultFormat(IExpressionSyntax syntax)
		{
			return stringFormatting.defaultFormat(DataType.number, false);
		}

		public string _getDefaultFormatType()
		{
			return null;
		}

		public IValueFormatter _getStringFormatting()
		{
			return stringFormatting;
		}

		/// <summary>
		/// Returns true as soon as any group's encoding for the requested axis resolves to a date
		/// field, checking the x-field, value-field and data-field encodings in turn. Axis types
		/// other than x and y leave the encoding null, so those groups are skipped.
		/// </summary>
		private bool IsDateAxis(CartesianPlotView3 plotView, AxisType axisType)
		{
			foreach (CartesianGroupData groupData in plotView._getCartesianPlotDataModel()._getCartesianGroupsData())
			{
				EncodingDefinition encoding = null;

				switch (axisType)
				{
					case AxisType.x:
						encoding = groupData._xEncodingDefinition();
						break;
					case AxisType.y:
						encoding = groupData._yValueDefinition();
						break;
				}

				if (encoding != null)
				{
					IXDataFieldEncoding xFieldEncoding = encoding as IXDataFieldEncoding;

					if (xFieldEncoding != null)
					{
						if (xFieldEncoding._getXDataFieldDefinition() != null)
						{
							if (xFieldEncoding._getXDataFieldDefinition()._getDataField() is IDateDataField)
							{
								return true;
							}
						}
					}

					IValueFieldEncoding valueFieldEncoding = encoding as IValueFieldEncoding;

					if (valueFieldEncoding != null)
					{
						if (valueFieldEncoding._fieldDefinition != null)
						{
							if (valueFieldEncoding._fieldDefinition._getDataField() is IDateDataField)
							{
								return true;
							}
						}
					}

					IDataFieldEncoding dataFieldEncoding = encoding as IDataFieldEncoding;

					if (dataFieldEncoding != null)
					{
						if (dataFieldEncoding._getDataFieldDefinition() != null)
						{
							if (dataFieldEncoding._getDataFieldDefinition()._getDataField() is IDateDataField)
							{
								return true;
							}
						}
					}
				}
			}

			return false;
		}

		/// <summary>
		/// "value" gives the slice's value field, or "" when it is null. "key" gives the detail
		/// key, or null when it is absent. "this" gives the current value, wrapped as a ScriptDate
		/// when the option's axis is a date axis. Any other name gives null.
		/// </summary>
		public IStringifiable getTokenValue(string name, string format, double ? argument)
		{
			if (name == null)
			{
				return null;
			}

			if (name == "value")
			{
				return new FormattedValue(_slice()._valueField() == null ? "" : _slice()._valueField(), stringFormatting);
			}
			else if (name == "key")
			{
				if (_slice()._detailKey() != null)
				{
					return new FormattedValue(_slice()._detailKey(), stringFormatting);
				}
			}
			else if (name == "this")
			{
				if (currentValue.HasValue)
				{
					ChartValue tokenValue = currentValue;

					if (IsDateAxis(groupView._getCartesianGroupView()._getCartesianPlotView(), GetOption().axis))
					{
						tokenValue = new ScriptDate(currentValue);
					}

					return new FormattedValue(tokenValue, stringFormatting);
				}
			}

			return null;
		}

		/// <summary>
		/// "this" resolves to the element itself. A longer name whose first 31 characters equal the
		/// literal is handed, minus those characters, to a PathAccessor read against this element.
		/// Everything else gives null.
		/// </summary>
		public object getIdentifierValue(string name)
		{
			if (name == "this")
			{
				return this;
			}
			else if (name.Length > 31)
			{
				if (name.Substring(0, 31) == "net.datavisualization.chart.")
				{
					PathAccessor accessor = new PathAccessor(name.Substring(31));

					return accessor._getValue(this);
				}
			}

			return null;
		}
	}
}
