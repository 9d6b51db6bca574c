/*
 * Implements a text annotation with an optional symbol that can join an annotation group and, as a
 * layout policy, decide where it sits inside the group's boxes. Binding to a point or a coordinate
 * first tries to register with the group's attachment manager; on success the group's parent view
 * becomes this view's parent. GroupAttachmentManager then calls layoutWithInnerAndOutterRotateRect
 * with the group anchor's box and the box around the whole group. Text, style and symbol come from
 * the options, then from conditional formatting and stored overlay state.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class TextAnnotationBase<TOptions, TDefinition, THost> : AnnotationCoordinateView<TOptions, TDefinition, THost>, IPointContainerView, LineAnnotationView, IAnnotationOverlayModel, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ItemView, IRectangleTextAnnotationView, ILayoutPolicy, ISymbolModel, ITextModel, IOverlayItemModel where TOptions : IAnnotationOptions where TDefinition : IOverlayDefinition where THost : AnnotationOverlayHost, IDefinitionProvider<TDefinition>, IDataSource<TOptions>
	{
		private readonly IAnnotationGroupView groupView;

		private IStyle2 defaultStyle;

		private TextStyleOption textStyleOption;

		public TextAnnotationBase(THost host, GroupView view, IAnnotationGroupView groupView) : base(host, view)
		{
			this.groupView = groupView;
		}

		public IShapeOption symbol
		{
			get
			{
				return _rectangleBoxTextSymbolAnnotation().symbol;
			}
			set
			{
				_rectangleBoxTextSymbolAnnotation().symbol = value;
			}
		}

		public string text
		{
			get
			{
				return StringHelper._toStringOrNull(GetRuleValue(ResourceStrings.LookupString("", 62692), GetOption().text, EmbeddedArrays.GetInt(0) != 0));
			}
		}

		public TextStyleOption textStyle
		{
			get
			{
				if (textStyleOption == null)
				{
					textStyleOption = new TextStyleOption2(default(Nullable<System.Text.Json.JsonElement>), default(Nullable<bool>));
				}

				return textStyleOption;
			}
		}

		public IRectangleBoxTextSymbolAnnotation _rectangleBoxTextSymbolAnnotation()
		{
			return annotation as IRectangleBoxTextSymbolAnnotation;
		}

		private bool TryBindGroup()
		{
			// Binding succeeds only through the group's registry. Without a group view the fixed
			// fallback flag is returned and parentView is left unchanged.
			if (groupView != null)
			{
				AttachmentAgentRegistry registry = groupView._hostAttachmentManager();
				bool bound = _bindAttachmentManager(registry, ResourceStrings.LookupString("", 62492));
				if (bound)
				{
					parentView = groupView._getParentView();
				}

				return bound;
			}

			return EmbeddedArrays.GetInt(0) != 0;
		}

		public override void _bindCoordinateValue(IPoint point)
		{
			// The coordinate itself is not used; only the group binding is attempted.
			TryBindGroup();
		}

		public override void _bindPointView(IPointView pointView)
		{
			// The point view lists this annotation among its overlay items only when group binding
			// succeeded.
			if (TryBindGroup())
			{
				List<IOverlayView3> views = pointView._overlayItemViews();
				IOverlayView3[] items = new IOverlayView3[EmbeddedArrays.GetInt(1)];
				items[EmbeddedArrays.GetInt(0)] = this;
				ArrayExtensions.Append<IOverlayView3>(views, items);
			}
		}

		protected override IAnnotation __nfab1b845b43430d5b3727e2c()
		{
			// Overflow and alignment stay null without a text style; position, placement, angle,
			// symbol and width come from the options.
			TextStyleOption textOptions = GetOption().textStyle;
			GrapeCity.DataVisualization.Options.AnnotationPosition position = GetOption().position;
			GrapeCity.DataVisualization.Options.Placement placement = GetOption().placement;
			Nullable<GrapeCity.DataVisualization.Options.TextOverflow> overflow;
			if (textOptions == null)
			{
				overflow = default(Nullable<GrapeCity.DataVisualization.Options.TextOverflow>);
			}
			else
			{
				overflow = textOptions.overflow;
			}

			Nullable<GrapeCity.DataVisualization.Options.HAlign> alignment;
			if (textOptions == null)
			{
				alignment = default(Nullable<GrapeCity.DataVisualization.Options.HAlign>);
			}
			else
			{
				alignment = textOptions.alignment;
			}

			return new IRectangleBoxTextSymbolAnnotation(null, null, position, placement, overflow, alignment){rotate = GetOption().angle, symbol = GetOption().symbol, fixedWidth = GetOption().width};
		}

		public override void initialize()
		{
			base.initialize();
			// Sets the options' symbol on the annotation again after base initialization.
			_rectangleBoxTextSymbolAnnotation().symbol = GetOption().symbol;
		}

		protected override void ApplySizeAndRotation(IAnnotation target)
		{
			IRectangleBoxTextSymbolAnnotation symbolAnnotation = target as IRectangleBoxTextSymbolAnnotation;
			string value = text;
			if (ExcelExpression._isExcelExpression(value))
			{
				symbolAnnotation.Text(_parseExcelExpression(value));
			}
			else
			{
				symbolAnnotation.Text(ChartGeometryHelpers._parseTextBoundValues(_getParentView(), value));
			}
		}

		public override void _runConditionalFormatRules()
		{
			base._runConditionalFormatRules();
			IRectangleBoxTextSymbolAnnotation symbolAnnotation = _rectangleBoxTextSymbolAnnotation();
			// A stored overlay state entry overrides the symbol. A null value removes the symbol
			// and skips the rest, a non-null value is merged into the existing symbol, and a
			// missing entry leaves the symbol unchanged.
			if (GetOverlayStateStore() != null)
			{
				ValueResult result = GetOverlayStateStore().@get(ResourceStrings.LookupString("", 62505), EmbeddedArrays.GetInt(1) != 0);
				if (result != null)
				{
					if (result.value == null)
					{
						symbolAnnotation.symbol = null;
						return;
					}

					ChartGeometryHelper.ApplyDictionaryToObject(symbolAnnotation.symbol, result.value);
				}
			}
		}

		protected override void UpdateLayout()
		{
			// Caps the text width at the width of the owner's plot area.
			_rectangleBoxTextSymbolAnnotation().maxWidth = _owner._getPlotView()._rectangle().width;
		}

		private IStyle2 GetDefaultStyle()
		{
			if (defaultStyle == null)
			{
				defaultStyle = StyleBuilder._buildStyle(default(Nullable<double>), ResourceStrings.LookupString("", 62836), default(Nullable<double>), ResourceStrings.LookupString("", 60701), new Nullable<double>(EmbeddedArrays.GetDouble(0)), null, default(Nullable<bool>));
				ChartStyleConverter._applyStyleOption(defaultStyle, GetOption().style);
			}

			return defaultStyle;
		}

		protected override void __n3114c4ff5dc468eb97abec67(IAnnotation target)
		{
			// Unlike the group annotation, internalStyle is applied before the option text style;
			// the rule-driven text style is still applied last.
			IStyle2 style = StyleCloner._styleCloneMaker._cloneOf(GetDefaultStyle());
			style.textFill = ResourceStrings.LookupString("", 61472);
			style.fontSize = ResourceStrings.LookupString("", 61271);
			ChartStyleConverter._applyStyleOption(style, internalStyle);
			TOptions options = GetOption();
			ChartStyleConverter._applyTextStyleOption(style, options.textStyle);
			ChartStyleConverter._applyTextStyleOption(style, textStyleOption);
			target._applyCustomStyle(style);
		}

		public RotatedRectangle layoutWithInnerAndOutterRotateRect(RotatedRectangle inner, RotatedRectangle outer)
		{
			IAnnotationOptions options = GetOption();
			// Only the options decide alignment and placement; the arguments supply the geometry.
			return LayoutInRect(options.hAlign, options.vAlign, options.groupAlign, options.placement, inner, outer);
		}

		private RotatedRectangle LayoutInRect(GrapeCity.DataVisualization.Options.AnnotationAlign hAlign, GrapeCity.DataVisualization.Options.AnnotationAlign vAlign, Nullable<GrapeCity.DataVisualization.Options.AnnotationAlign> groupAlign, GrapeCity.DataVisualization.Options.Placement placement, RotatedRectangle inner, RotatedRectangle outer)
		{
			IRectangleBoxTextSymbolAnnotation symbolAnnotation = _rectangleBoxTextSymbolAnnotation();
			// With a group alignment, the annotation takes the whole outer box and that alignment
			// becomes its horizontal alignment, falling back to hAlign.
			if (groupAlign.HasValue)
			{
				symbolAnnotation.hAlign = EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.AnnotationAlign>(groupAlign, hAlign);
				return outer.clone() as RotatedRectangle;
			}

			IPoint2 center = inner.center;
			IPoint2 outerCenter = outer.center;
			ISize size = inner.size;
			ISize outerSize = outer.size;
			// Offset from the inner center to the outer center; below, only its component along
			// one of the inner box's own axes is kept.
			Vector2D offset = VectorFactory._buildVectorByTwoPoints(center.x, center.y, outerCenter.x, outerCenter.y);
			symbolAnnotation.hAlign = hAlign;
			symbolAnnotation.vAlign = vAlign;
			switch (placement)
			{
				case GrapeCity.DataVisualization.Options.Placement.Auto:
				case GrapeCity.DataVisualization.Options.Placement.Top:
				case GrapeCity.DataVisualization.Options.Placement.Bottom:
				{
					// Top, bottom and auto stretch the height to the group's height and slide the
					// center along the box's vertical edge. At angle 0, an inner center (5,2) of
					// size 10x4 and an outer center (8,3) of size 16x6, with leftBottom at larger
					// y, give height 6 and center (5,3).
					size.height = outerSize.height;
					Vector2D vertical = VectorFactory._buildVectorByTwoPoints(inner.leftTop.x, inner.leftTop.y, inner.leftBottom.x, inner.leftBottom.y)._normalize(default(Nullable<double>));
					Vector2D projected = PointCalculator._endPoint(center.x, center.y, vertical, offset.Dot(vertical));
					center = GeometryFactory.buildPoint(projected.X, projected.Y);
					break;
				}
				case GrapeCity.DataVisualization.Options.Placement.Left:
				case GrapeCity.DataVisualization.Options.Placement.Right:
				{
					// Left and right stretch the width instead and slide the center along the top
					// edge.
					size.width = outerSize.width;
					Vector2D horizontal = VectorFactory._buildVectorByTwoPoints(inner.leftTop.x, inner.leftTop.y, inner.rightTop.x, inner.rightTop.y)._normalize(default(Nullable<double>));
					Vector2D projected = PointCalculator._endPoint(center.x, center.y, horizontal, offset.Dot(horizontal));
					center = GeometryFactory.buildPoint(projected.X, projected.Y);
					break;
				}
			}

			// Any other placement keeps the inner center and size; on this path the result always
			// uses the inner angle.
			return new RotatedRectangle(center.x, center.y, size.width, size.height, inner.angle);
		}

		protected override object GetStyleFromPath(string path)
		{
			if (path == ResourceStrings.LookupString("", 59719))
			{
				return textStyle;
			}

			return base.GetStyleFromPath(path);
		}

		public override IInterfaceQueryable queryInterface(string name)
		{
			// One fixed name returns this view. Other names go to the annotation first and only
			// then to the base, so the annotation's interfaces take precedence.
			if (name == ResourceStrings.LookupString("", 62176))
			{
				return this;
			}

			IInterfaceQueryable result = _rectangleBoxTextSymbolAnnotation().queryInterface(name);
			if (result != null)
			{
				return result;
			}

			return base.queryInterface(name);
		}
	}
}
