/*
 * Text annotation view whose annotation is a rectangle box with text and an optional symbol, built
 * from the option's position, placement, text style, angle, symbol and width. The displayed text
 * is recomputed on refresh: a rule value can replace the option text, and that text is then either
 * evaluated as an Excel expression or filled with bound values from the parent view. Styles are
 * layered from a cached default, fixed text settings, option text style, internal style and
 * finally the rule-driven textStyle. The class also places the annotation's rotated rectangle
 * relative to the marker's rectangle according to group alignment and placement.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using GrapeCity.DataVisualization.Options;

  internal class TextAnnotationView<TOption, TDefinition, TOwner> : BoundAnnotationView<TOption, TDefinition, TOwner>, IAnnotationOverlayModel, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ILayoutPolicy, ISymbolModel, ITextModel, IOverlayItemModel
      where TOption : IAnnotationOptions
      where TDefinition : IOverlayDefinition
      where TOwner : IAnnotationOverlayView, IDefinitionProvider<TDefinition>, IDataSource<TOption>
  {
    #region fields

    /// <summary>
    /// Caches the default style for _defaultStyle.
    /// </summary>
    private IStyle2 _annotationStyle;
    /// <summary>
    /// Created lazily by the textStyle getter. Rule actions reach it through GetStyleFromPath, and
    /// UpdateAnnotationStyle applies it last.
    /// </summary>
    private TextStyleOption _textStyle;
    #endregion

    public TextAnnotationView(TOwner owner, IPointView pointView) : base(owner, pointView)
    {
    }

    #region Properties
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
        // A conditional-format rule value, when present, takes the place of the option's text.
        return StringHelper._toStringOrNull(GetRuleValue(ResourceStrings.LookupString("", 58350), GetOption().text, false));
      }
    }
    public TextStyleOption textStyle
    {
      get
      {
        if (_textStyle == null)
        {
          _textStyle = new TextStyleOption2(null, null);
        }
        return _textStyle;
      }
    }
    #endregion

    #region methods

    public IRectangleBoxTextSymbolAnnotation _rectangleBoxTextSymbolAnnotation()
    {
      return annotation as IRectangleBoxTextSymbolAnnotation;
    }

    protected override IAnnotation CreateAnnotation()
    {

      var annotationTextStyle = GetOption().textStyle;
      var position = GetOption().position;
      var placement = GetOption().placement;
      // With no option text style, overflow and alignment stay null.
      var overflow = annotationTextStyle == null ? (TextOverflow?)null : annotationTextStyle.overflow;
      var hAlign = annotationTextStyle == null ? (HAlign?)null : annotationTextStyle.alignment;
      var annotation = new IRectangleBoxTextSymbolAnnotation(
        displayInLegend: null,
        pointIndexes: null,
        position: position,
        placement: placement,
        overflow: overflow,
        hAlign: hAlign)
      {
        rotate = GetOption().angle,
        symbol = GetOption().symbol,
        fixedWidth = GetOption().width
      };
      return annotation;
    }

    protected override void ApplySizeAndRotation(IAnnotation annotation)
    {
      IRectangleBoxTextSymbolAnnotation rectangleBoxTextSymbolAnnotation = annotation as IRectangleBoxTextSymbolAnnotation;
      string text = this.text;

      // Expression text is evaluated. Other text has bound values resolved against the parent
      // view, which is the point view after a successful bind.
      if (ExcelExpression._isExcelExpression(text))
      {
        rectangleBoxTextSymbolAnnotation.Text(_parseExcelExpression(text));
      }
      else
      {
        rectangleBoxTextSymbolAnnotation.Text(ChartGeometryHelpers._parseTextBoundValues(_getParentView(), text));
      }
    }

    public override void initialize()
    {
      base.initialize();
      // The option symbol is assigned again after base initialization.
      _rectangleBoxTextSymbolAnnotation().symbol = GetOption().symbol;
    }

    public override void _runConditionalFormatRules()
    {
      base._runConditionalFormatRules();

      IRectangleBoxTextSymbolAnnotation annotation = _rectangleBoxTextSymbolAnnotation();

      // A rule result with a null value removes the symbol. A non-null value is applied as a
      // dictionary onto the existing symbol.
      if (GetOverlayStateStore() != null)
      {
        ValueResult statement = GetOverlayStateStore().get(ResourceStrings.LookupString("", 57533), true);
        if (statement != null)
        {
          if (statement.value == null)
          {
            annotation.symbol = null;
            return;
          }
          ChartGeometryHelper.ApplyDictionaryToObject(annotation.symbol, statement.value);
        }

      }
    }

    protected override void UpdateLayout()
    {
      // The text box's maxWidth is set to the current plot rectangle width each time layout runs.
      _rectangleBoxTextSymbolAnnotation().maxWidth = _owner._getPlotView()._rectangle().width;
    }

    #region style 
    private IStyle2 _defaultStyle()
    {
      if (_annotationStyle == null)
      {
        // Built once with black fill and a Verdana font; the option style is then applied on top.
        _annotationStyle = StyleBuilder._buildStyle(null, "#000000", null, "Verdana, Avant Garde", 0, null, null);
        ChartStyleConverter._applyStyleOption(_annotationStyle, GetOption().style);
      }
      return _annotationStyle;
    }

    /// <summary>
    /// This override does not call the base. It replaces the owner's shared palette style and the
    /// hover color with its own layering, where each step overrides the one before it: default,
    /// black 16pt, option textStyle, internalStyle, and then the rule-driven _textStyle.
    /// </summary>
    protected override void UpdateAnnotationStyle(IAnnotation annotation)
    {
      IStyle2 style = StyleCloner._styleCloneMaker._cloneOf(_defaultStyle());

      style.textFill = "black";

      style.fontSize = "16pt";

      ChartStyleConverter._applyTextStyleOption(style, GetOption().textStyle);

      ChartStyleConverter._applyStyleOption(style, internalStyle);

      ChartStyleConverter._applyTextStyleOption(style, _textStyle);

      annotation._applyCustomStyle(style);
    }

    public RotatedRectangle layoutWithInnerAndOutterRotateRect(RotatedRectangle annotationSize, RotatedRectangle markerSize)
    {

      IAnnotationOptions annotationOption = GetOption();
      return _layoutWithInnerAndOutterRotateRect(annotationOption.hAlign, annotationOption.vAlign, annotationOption.groupAlign, annotationOption.placement, annotationSize, markerSize);

    }

    private RotatedRectangle _layoutWithInnerAndOutterRotateRect(AnnotationAlign annotationHAlign,
      AnnotationAlign annotationVAlign,
      AnnotationAlign? annotationGroupAlign,
      Placement placement,
      RotatedRectangle annotationSize,
      RotatedRectangle markerSize)
    {
      var annotation = _rectangleBoxTextSymbolAnnotation();
      // When a group alignment is set, it becomes the horizontal alignment and the marker
      // rectangle is returned as a clone, with no projection.
      if (annotationGroupAlign.HasValue)
      {
        annotation.hAlign = EnumHelper._toNonNullEnum<AnnotationAlign>(annotationGroupAlign, annotationHAlign);
        return markerSize.clone() as RotatedRectangle;
      }
      IPoint2 startPoint = annotationSize.center;
      IPoint2 endPoint = markerSize.center;
      ISize size = annotationSize.size;
      ISize markerExtent = markerSize.size;

      annotation.hAlign = annotationHAlign;
      annotation.vAlign = annotationVAlign;
      // Vector from the annotation's center to the marker's center; the placement cases below
      // project it onto one of the annotation's own axes.
      Vector2D vector = VectorFactory._buildVectorByTwoPoints(startPoint.x, startPoint.y, endPoint.x, endPoint.y);

      switch (placement)
      {
        case Placement.Auto:
        case Placement.Top:
        case Placement.Bottom:
          {
            // For vertical placements, the height is taken from the marker, and the center moves
            // along the annotation's left edge direction by the length of the center vector
            // projected on it. For example, with an unrotated box centered at (0,0) and a marker
            // centered at (10,20), the dot product is 20 and the new center is (0,20).
            size.height = markerExtent.height;
            Vector2D verticalAxis = VectorFactory._buildVectorByTwoPoints(annotationSize.leftTop.x, annotationSize.leftTop.y, annotationSize.leftBottom.x, annotationSize.leftBottom.y)._normalize(null);
            Vector2D projected = PointCalculator._endPoint(startPoint.x, startPoint.y, verticalAxis, vector.Dot(verticalAxis));
            startPoint = GeometryFactory.buildPoint(projected.X, projected.Y);
            break;
          }

        case Placement.Left:
        case Placement.Right:
          {
            // For side placements, the width is taken from the marker, and the center moves along
            // the top edge direction in the same way. Any other placement value leaves the center
            // and size unchanged.
            size.width = markerExtent.width;
            Vector2D horizontalAxis = VectorFactory._buildVectorByTwoPoints(annotationSize.leftTop.x, annotationSize.leftTop.y, annotationSize.rightTop.x, annotationSize.rightTop.y)._normalize(null);
            Vector2D projected = PointCalculator._endPoint(startPoint.x, startPoint.y, horizontalAxis, vector.Dot(horizontalAxis));
            startPoint = GeometryFactory.buildPoint(projected.X, projected.Y);
            break;
          }
      }
      // The result keeps the annotation's original angle.
      return new RotatedRectangle(startPoint.x, startPoint.y, size.width, size.height, annotationSize.angle);
    }

    #endregion style

    protected override object GetStyleFromPath(string name)
    {
      if (name == "textStyle")
      {
        return textStyle;
      }
      return base.GetStyleFromPath(name);
    }

    public override IInterfaceQueryable queryInterface(string id)
    {
      // One interface id is answered by this view. For other ids, the annotation's answer is
      // returned when it is non-null; otherwise the base class answers.
      if (id == ResourceStrings.LookupString("", 61457))
      {
        return this;
      }
      else if (_rectangleBoxTextSymbolAnnotation().queryInterface(id) != null)
      {
        return _rectangleBoxTextSymbolAnnotation().queryInterface(id);
      }

      return base.queryInterface(id);
    }
    #endregion
  }
}
