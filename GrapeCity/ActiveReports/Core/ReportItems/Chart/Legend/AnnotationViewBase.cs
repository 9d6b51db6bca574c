/*
 * Common view for a single annotation inside an annotation overlay, wrapping an IAnnotation that
 * does the actual drawing. The owner overlay provides the plot view, which starts as the parent,
 * and the shared style. Layout and render go to the annotation only when the Should* checks pass,
 * and subclasses can override those checks. Conditional formatting results reach the annotation
 * through _refresh, which calls ApplySizeAndRotation and then UpdateAnnotationStyle. A subclass
 * may bind the view to an attachment manager; a successful bind records a key that subclasses can
 * read through AttachmentKey.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using GrapeCity.DataVisualization.Options;

  internal abstract class AnnotationViewBase<TOption, TDefinition, TOwner> : OverlayViewBase<TOption, TDefinition, TOwner>, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IAnnotationOverlayModel
      where TOption : IStyled
      where TDefinition : IOverlayDefinition
      where TOwner : IAnnotationOverlayView, IDefinitionProvider<TDefinition>, IDataSource<TOption>
  {
    #region fields
    /// <summary>
    /// Set only when _bindAttachmentManager succeeds; it stays null otherwise.
    /// </summary>
    private string attachmentKey;
    /// <summary>
    /// Starts as the owner's plot view; a subclass may replace it with the point view it binds to.
    /// </summary>
    protected IView parentView;
    protected IAnnotation annotation;
    #endregion

    #region constructors

    public AnnotationViewBase(TOwner owner) : base(owner)
    {
      parentView = owner._getPlotView();
    }

    #endregion

    #region methods

    public override IView _getParentView()
    {
      return parentView;
    }

    public IAnnotation _getAnnotation()
    {
      return annotation;
    }

    /// <summary>
    /// A null value is ignored, so an existing annotation cannot be cleared through this method.
    /// </summary>
    public void _updateAnnotation(IAnnotation value)
    {
      if (value != null)
      {
        annotation = value;
      }
    }

    /// <summary>
    /// If the expression does not parse, the text is returned unchanged. If evaluation yields no
    /// value, an empty string is returned. Identifiers are resolved through the label layout, using
    /// the plot's plugins and the overlay's plugin collection.
    /// </summary>
    public string _parseExcelExpression(string expression)
    {
      CalculationSyntaxEngine engine = CalculationSyntaxEngine._getDefaultSyntaxEngine();
      IExpressionSyntax syntax = engine.parse(expression);
      if (syntax == null)
      {
        return expression;
      }
      IIdentifierResolver resolver = GetLabelLayout();
      ChartValue value = engine.evaluate(syntax, resolver, _owner._getOverlayDefinition()._getPlotDefinition()._plotConfigOption.plugins, _owner._getOverlayDefinition()._pluginCollection);
      if (value != null)
      {
        return value.toString();
      }
      return "";
    }

    protected string AttachmentKey
    {
      get
      {
        return attachmentKey;
      }
    }

    public void _destruct()
    {
      if (annotation != null)
      {
        annotation._destruct();
      }
    }

    /// <summary>
    /// Binding succeeds only when an annotation and a manager both exist and the annotation returns
    /// an agent. In that case the agent is told it is attached, and the key is stored.
    /// </summary>
    public bool _bindAttachmentManager(AttachmentAgentRegistry manager, string key)
    {
      bool bound = false;
      if (annotation != null && manager != null)
      {
        IAttachmentAgent agent = annotation.BindAgent(new AttachmentAgentProxy(manager, this));
        if (agent != null)
        {
          agent._onAttached(this);
          bound = true;
          attachmentKey = key;
        }
      }
      return bound;
    }

    /// <summary>
    /// Rules are applied first and _refresh follows, so the new rule values are pushed into the
    /// annotation's text and style.
    /// </summary>
    public override void _runConditionalFormatRules()
    {
      ConditionalFormattingApplier2 applier = new ConditionalFormattingApplier2();
      applier._apply(this);
      _refresh();
    }

    protected virtual bool ShouldLayoutAnnotation()
    {
      if (annotation == null)
      {
        return false;
      }
      // No layout is done while the parent is a point view that is filtered out.
      IPointView2 pointView = parentView as IPointView2;
      if (pointView != null && pointView._isFiltered())
      {
        return false;
      }
      return true;
    }

    /// <summary>
    /// Empty hook; subclasses push size, rotation or text into the annotation here.
    /// </summary>
    protected virtual void ApplySizeAndRotation(IAnnotation value)
    {
    }

    protected virtual void UpdateAnnotationStyle(IAnnotation value)
    {
      // The owner's shared style is cloned so that this view's overrides stay local. internalStyle
      // is applied next, and the hover color replaces both fill and stroke last.
      IStyle2 style = StyleCloner._styleCloneMaker._cloneOf(_owner._annotationStyle());
      ChartStyleConverter._applyStyleOption(style, internalStyle);
      if (_isHover())
      {
        ChartColor hoverColor = new ChartColor(ResourceStrings.LookupString("", 58412));
        StyleBuilder._applyFill(style, hoverColor);
        StyleBuilder._applyStroke(style, hoverColor);
      }
      value._applyCustomStyle(style);
    }

    public void _refresh()
    {
      ApplySizeAndRotation(annotation);
      UpdateAnnotationStyle(annotation);
    }

    /// <summary>
    /// Empty hook that runs just before the annotation's own layout.
    /// </summary>
    protected virtual void UpdateLayout()
    {
    }

    protected override void LayoutCore(IChartRenderer renderer, IRenderContext context)
    {
      if (ShouldLayoutAnnotation())
      {
        UpdateLayout();
        annotation._layout(renderer, context);
        return;
      }
      // When layout is skipped, the annotation's matrix is reset with null, so an earlier
      // transform is not reused.
      IAnnotationMatrix matrix = annotation as IAnnotationMatrix;
      if (matrix != null)
      {
        matrix._updateMatrix(null);
      }
    }

    protected virtual bool ShouldRenderAnnotation()
    {
      if (annotation == null)
      {
        return false;
      }
      return true;
    }

    protected override void RenderCore(IChartRenderer renderer, IRenderContext context)
    {
      if (ShouldRenderAnnotation())
      {
        annotation._render(renderer, context);
      }
    }

    public override IInterfaceQueryable queryInterface(string id)
    {
      // Only for this one interface id, the annotation is asked first; any other id, or a null
      // answer, falls back to the base.
      if (id == ResourceStrings.LookupString("", 57350) && annotation != null)
      {
        IInterfaceQueryable result = annotation.queryInterface(id);
        if (result != null)
        {
          return result;
        }
      }
      return base.queryInterface(id);
    }

    public override IHitTestResult _hitTest(IPoint2 targetCoordinate, int zLevel, IPredicate<IHitTestResult> predicate)
    {
      if (_zLevel != zLevel)
      {
        return null;
      }
      IAnnotation current = annotation;
      // A hit needs a matching z-level and a point on the annotation's stroke; the optional
      // predicate can still reject the result.
      if (current != null && current._containStroke(targetCoordinate))
      {
        IHitTestResult result = new ChartPointElement(targetCoordinate, this, this, (ElementType)EmbeddedArrays.GetInt(32), null);
        if (predicate != null && !predicate.predicate(result))
        {
          return null;
        }
        return result;
      }
      return null;
    }

    public IAnnotationOverlayView _getAnnotationOverlayView()
    {
      return _owner;
    }

    public override IOverlayItemView _getOverlayView()
    {
      return (IOverlayItemView)_owner;
    }

    #endregion
  }
}
