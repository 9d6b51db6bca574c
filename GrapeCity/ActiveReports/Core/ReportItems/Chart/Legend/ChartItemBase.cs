/*
 * Base for chart annotation items that lay out and draw only while an attachment agent is bound.
 * _layout and _render are fixed templates: each runs a content hook, applies the item's style to
 * the renderer, prepares the canvas, then runs a second hook between beginTransform and
 * restoreTransform; _render also runs an overlay hook after the transform is restored. The style
 * is built on first use and cached until a new custom style is applied. The two offsets shift
 * connection points computed by subclasses.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal abstract class ChartItemBase<TTransform> : IAnnotation, IHitTestable3, IInterfaceQueryable where TTransform : ITransform2
  {
    private double offsetX;
    private double offsetY;
    /// <summary>
    /// Merged style returned by _annotationStyle; null means it must be rebuilt on the next
    /// request.
    /// </summary>
    private IStyle2 cachedStyle;
    private IStyle2 customStyle;
    private IAttachmentAgent attachmentAgent;
    /// <summary>
    /// Created and reused by subclasses during layout; the base class only returns it from
    /// _getTransformInfo.
    /// </summary>
    protected ITransform2 transformInfo;

    public abstract IAnnotation _clone();

    public ChartItemBase()
    {
      this.offsetX = 0.0;
      this.offsetY = 0.0;
      this.transformInfo = null;
    }

    public virtual bool _containStroke(IPoint2 point) => false;

    public virtual bool _contains(double x, double y) => false;

    public virtual IAttachmentAgent BindAgent(IAttachmentAgentProvider evaluator) => null;

    public IAttachmentAgent _attachmentAgent() => this.attachmentAgent;

    public void _bindAttachmentAgent(IAttachmentAgent value) => this.attachmentAgent = value;

    /// <summary>
    /// Dropping the agent turns later _layout and _render calls into no-ops until
    /// _bindAttachmentAgent is called again.
    /// </summary>
    public void _destruct() => this.attachmentAgent = null;

    protected virtual void LayoutContent(IChartRenderer graphics, IRenderContext info)
    {
    }

    protected virtual void LayoutAttachment(
      IChartRenderer graphics,
      IAttachmentAgent attachmentAgent,
      IRenderContext info)
    {
    }

    protected virtual void RenderContent(IChartRenderer graphics, IRenderContext info)
    {
    }

    /// <summary>
    /// Does nothing without an agent. LayoutContent runs before the style and transform are
    /// applied, so a subclass can set up state there that LayoutAttachment then uses inside the
    /// transformed scope.
    /// </summary>
    public void _layout(IChartRenderer graphics, IRenderContext info)
    {
      if (this.attachmentAgent == null)
        return;
      this.LayoutContent(graphics, info);
      StyleBuilder._applyAllStyle(graphics, this._annotationStyle());
      this.PrepareCanvas(graphics);
      graphics.beginTransform();
      this.LayoutAttachment(graphics, this.attachmentAgent, info);
      graphics.restoreTransform();
    }

    protected virtual void RenderLabelContent(IChartRenderer graphics, IRenderContext info)
    {
    }

    /// <summary>
    /// Skipped when there is no agent or when the context's _renderLabel flag is set. RenderContent
    /// draws inside the transform scope, and RenderOverlay draws after restoreTransform.
    /// </summary>
    public virtual void _render(IChartRenderer graphics, IRenderContext info)
    {
      if (this.attachmentAgent == null || info._renderLabel)
        return;
      this.RenderLabelContent(graphics, info);
      StyleBuilder._applyAllStyle(graphics, this._annotationStyle());
      this.PrepareCanvas(graphics);
      graphics.beginTransform();
      this.RenderContent(graphics, info);
      graphics.restoreTransform();
      this.RenderOverlay(graphics, info);
    }

    protected virtual void RenderOverlay(IChartRenderer graphics, IRenderContext info)
    {
    }

    public double xOffset
    {
      get => this.offsetX;
      set => this.offsetX = value;
    }

    public double yOffset
    {
      get => this.offsetY;
      set => this.offsetY = value;
    }

    /// <summary>
    /// Returns null for a missing point or a NaN coordinate. The point is moved by xOffset along
    /// direction, and that result is moved by yOffset along secondaryDirection. A null direction
    /// falls back to the horizontal vector, and a null secondary direction to the vertical one.
    /// </summary>
    protected IPoint2 ComputeConnectionPoint(IPoint2 pt, Vector2D direction, Vector2D secondaryDirection)
    {
      if (pt == null || double.IsNaN(pt.x) || double.IsNaN(pt.y))
        return null;
      direction = direction != null ? direction : VectorFactory._buildHorizontalVector();
      secondaryDirection = secondaryDirection != null ? secondaryDirection : VectorFactory._buildVerticalVector();
      Vector2D shifted = PointCalculator._endPoint(pt.x, pt.y, direction, this.xOffset);
      Vector2D endPoint = PointCalculator._endPoint(shifted.X, shifted.Y, secondaryDirection, this.yOffset);
      return GeometryFactory.buildPoint(endPoint.X, endPoint.Y);
    }

    protected IStyle2 GetDefaultStyle() => null;

    protected IStyle2 GetCustomStyle() => this.customStyle;

    /// <summary>
    /// Clearing the cache makes the next _annotationStyle call merge the new custom style.
    /// </summary>
    public void _applyCustomStyle(IStyle2 value)
    {
      this.customStyle = value;
      this.cachedStyle = null;
    }

    public virtual IStyle2 _annotationStyle()
    {
      if (this.cachedStyle == null)
      {
        // With no default style, the base is a freshly built style whose arguments are all empty,
        // and the custom style is then applied on top of it.
        IStyle2 style = this.GetDefaultStyle() != null ? this.GetDefaultStyle() : StyleBuilder._buildStyle(new double?(), null, new double?(), null, new double?(), null, new bool?());
        StyleBuilder._applyAllStyle(style, this.GetCustomStyle());
        this.cachedStyle = style;
      }
      return this.cachedStyle;
    }

    protected void PrepareCanvas(IChartRenderer graphics)
    {
    }

    public virtual IInterfaceQueryable queryInterface(string idVal) => null;

    public ITransform2 _getTransformInfo() => this.transformInfo;
  }
}
