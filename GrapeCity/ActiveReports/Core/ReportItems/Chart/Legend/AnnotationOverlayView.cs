/*
 * Base view for an annotation overlay that holds a list of annotation item views and lays them
 * out, renders them and hit-tests them as one plot addition. Subclasses supply the items through
 * _getAnnotationOverlayItemViews; this class runs each pass over that list inside a renderer
 * transform. It also builds one shared annotation style per overlay. That style starts from the
 * default stroke style, takes the palette base color when the palette checker allows it, and then
 * applies the option's own style. Item views clone this shared style instead of building their
 * own.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using System.Collections.Generic;

  internal abstract class AnnotationOverlayView<TOverlay, TOption, TDefinition> : OverlayItemBase<TOverlay, TOption, TDefinition>, IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, IAnnotationOverlayView
        where TOverlay : IPlotView
        where TOption : IAnnotation2
        where TDefinition : IOverlayDefinition, IDataSource<TOption>
  {
    /// <summary>
    /// Built on the first call to _annotationStyle and then reused; nothing in this class resets
    /// it, so it keeps the palette color and option style read at that time.
    /// </summary>
    private IStyle2 cachedAnnotationStyle;
    /// <summary>
    /// Created with this view as its owner; _initializeStyle may apply a palette color to it, and
    /// _annotationStyle reads its _baseColor.
    /// </summary>
    private readonly PaletteColorHolder paletteColorHolder;

    public abstract List<IAnnotationOverlayModel> _getAnnotationOverlayItemViews();

    public AnnotationOverlayView(TOverlay overlay, TDefinition overlayDefinition) : base(overlay, overlayDefinition)
    {
      paletteColorHolder = new PaletteColorHolder(this);
    }

    #region methods

    public string OptionType()
    {
      TDefinition source = definition;
      return source._getOption().type;
    }

    /// <summary>
    /// Returns null unless the requested z-level matches this overlay's own.
    /// </summary>
    public override IHitTestResult _hitTest(IPoint2 targetCoordinate, int zLevel, IPredicate<IHitTestResult> predicate)
    { 
      if (_zLevel != zLevel)
      {
        return null;
      }

      List<IAnnotationOverlayModel> annotationOverlayItemViews = _getAnnotationOverlayItemViews();
      // Walks the items from last to first, so the item rendered last (RenderCore draws in list
      // order) is the one on top and is hit first.
      for (int index = annotationOverlayItemViews.Count - 1; index >= 0; index--)
      {
        IHitTestResult result = annotationOverlayItemViews[index]._hitTest(targetCoordinate, zLevel, predicate);
        if (result != null)
        {
          return result;
        }
      }

      return null;
    }

    protected bool ShouldApplyPaletteColor()
    {
      var conflictDetectionHelper = new AnnotationPaletteChecker(this);
      return conflictDetectionHelper._shouldApplyColorFromPalette();
    }

    /// <summary>
    /// This should run before the first _annotationStyle call, because the cached style copies
    /// _baseColor only once.
    /// </summary>
    public override void _initializeStyle()
    {
      if (ShouldApplyPaletteColor())
      {
        paletteColorHolder._applyPaletteColor();
      }
    }

    protected override IStyle2 CreateDefaultStyle()
    {
      return StyleBuilder._buildStrokeStyle(null, null, 1, null, null);
    }

    protected override void LayoutCore(IChartRenderer layoutContext, IRenderContext clientRect)
    {
      // The begin/restore pair keeps any transform the items apply from reaching elements laid out
      // after this overlay.
      layoutContext.beginTransform();
      List<IAnnotationOverlayModel> annotatioinItemViews = _getAnnotationOverlayItemViews();
      for (int i = 0; i < annotatioinItemViews.Count; i++)
      {
        annotatioinItemViews[i]._layout(layoutContext, clientRect);
      }

      layoutContext.restoreTransform();
    }

    protected override void RenderCore(IChartRenderer renderContext, IRenderContext clientRect)
    {
      renderContext.beginTransform();
      // Styles are cleared once before drawing, so each item starts from a blank renderer style
      // and applies its own.
      StyleBuilder._clearAllStyle(renderContext);
      List<IAnnotationOverlayModel> annotatioinItemViews = _getAnnotationOverlayItemViews();
      for (int i = 0; i < annotatioinItemViews.Count; i++)
      {
        annotatioinItemViews[i]._render(renderContext, clientRect);
      }

      renderContext.restoreTransform();
    }

    public IStyle2 _annotationStyle()
    {
      if (cachedAnnotationStyle == null)
      {
        // The default style is cloned so that writing the fill, stroke and option style does not
        // change the shared default.
        var style = StyleCloner._styleCloneMaker._cloneOf(_getDefaultStyle());
        StyleBuilder._applyFill(style, paletteColorHolder._baseColor);
        StyleBuilder._applyStroke(style, paletteColorHolder._baseColor);

        TOption overlay = _getOption();
        // The option style is applied after the palette color, so an explicit fill or stroke in
        // the option overrides the palette.
        ChartStyleConverter._applyStyleOption(style, overlay.style);
        cachedAnnotationStyle = style;
      }
      return cachedAnnotationStyle;
    }

    public IAnnotation2 _getAnnotationOverlayOption()
    {
      return _getOption();
    }
    #endregion
  }
}
