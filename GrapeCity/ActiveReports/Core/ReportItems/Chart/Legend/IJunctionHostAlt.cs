/*
 * Text label that serves as an attachment shape and junction source. It measures its text,
 * reserves room for the background stroke, draws a background rectangle with the text centered
 * over it, hit-tests in its own coordinates and reports where a connector joins. _setText marks
 * the label stale, and _renderRefresh re-measures only when it is stale. Draw and GetBoundingBox
 * use the sizes that _refresh last set, so a refresh must come before drawing.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using GrapeCity.ActiveReports.Core.Data.ExpressionInfo;
  using GrapeCity.ActiveReports.Core.ReportItems.Chart.Utility;
  using GrapeCity.DataVisualization.Chart;
  using GrapeCity.DataVisualization.Options;
  using GrapeCity.DataVisualization.Rendering;

  internal class IJunctionHostAlt : IJunctionSource, IAttachmentAxis
  {
    protected readonly IStyle2 style;

    protected string text;

    protected ISize outerSize;

    protected ISize innerSize;

    /// <summary>
    /// Set on construction and on a changed text; cleared after a refresh.
    /// </summary>
    protected bool needsRefresh;

    /// <summary>
    /// Cached layout from BuildTextLayout; _refresh drops it so the next build uses the current
    /// text.
    /// </summary>
    protected ITextMeasurer textLayout;

    private StyleOption backgroundStyleValue;

    private JunctionLayouter junctionLayouterValue;

    public StyleOption backgroundStyle
    {
      get { return this.backgroundStyleValue; }

      set { this.backgroundStyleValue = value; }
    }

    public JunctionLayouter junctionLayouter
    {
      get { return this.junctionLayouterValue; }

      set { this.junctionLayouterValue = value; }
    }

    public IJunctionHostAlt(string text, IStyle2 style)
    {
      this.text = text;
      this.needsRefresh = true;
      this.style = style;
    }

    public string _getText()
    {
      return this.text;
    }

    public void _setText(string value)
    {
      // Setting the same text again keeps the measured sizes valid.
      if (this.text != value)
      {
        this.text = value;
        this.Invalidate();
      }
    }

    protected void Invalidate()
    {
      this.needsRefresh = true;
    }

    protected virtual ITextMeasurer BuildTextLayout()
    {
      if (this.textLayout == null)
      {
        this.textLayout = new TextLabel(this.text, this.style, GrapeCity.DataVisualization.Options.TextOverflow.NoWrap, GrapeCity.DataVisualization.Options.HAlign.Center, GrapeCity.DataVisualization.Options.VAlign.Middle);
      }

      return this.textLayout;
    }

    protected IStyle2 GetBackgroundStyle()
    {
      // Each call starts from a clone of the default label background style and applies
      // backgroundStyle on top, so _refresh and Draw derive the stroke width the same way.
      IStyle2 result = StyleCloner._styleCloneMaker._cloneOf(ChartDefaults._defaultLabelBackgroundStyle());
      ChartStyleConverter._applyDataLabelStyleFromStyleOption(result, this.backgroundStyle);
      return result;
    }

    public virtual void _refresh(IChartRenderer renderer)
    {
      // Empty text gets zero sizes and keeps the old layout; needsRefresh stays set until
      // _renderRefresh clears it.
      if (this.text.Length <= 0)
      {
        this.innerSize = GeometryFactory.buildSize(0, 0);
        this.outerSize = GeometryFactory.buildSize(0, 0);
        return;
      }

      this.textLayout = null;
      IMeasureResult measured = this.BuildTextLayout()._measure(renderer, null);
      this.innerSize = measured.Size.clone();
      this.outerSize = measured.Size.clone();
      double strokeWidth = (double)this.GetBackgroundStyle().strokeWidth;
      // The stroke is added on both sides. Example: text measured at 40 × 12 with stroke 2 gives
      // an outer size of 44 × 16.
      this.outerSize.width += strokeWidth * 2;
      this.outerSize.height += strokeWidth * 2;
      this.needsRefresh = false;
    }

    public void _renderRefresh(IChartRenderer renderer)
    {
      if (this.needsRefresh)
      {
        this._refresh(renderer);
      }

      // Cleared here as well, which also covers the empty-text return in _refresh.
      this.needsRefresh = false;
    }

    public virtual IRectangle GetBoundingBox()
    {
      return GeometryFactory.buildRectangle(0, 0, this.outerSize.width, this.outerSize.height);
    }

    public virtual void Draw(IChartRenderer renderer)
    {
      if (this.text == string.Empty)
      {
        return;
      }

      renderer.beginTransform();
      double strokeWidth = (double)this.GetBackgroundStyle().strokeWidth;
      // The background uses the inner size, offset by the stroke. The text box is inset by half a
      // stroke and shrunk by one stroke. With stroke 2 and inner size 40 × 12, the background sits
      // at (2, 2) sized 40 × 12 and the text box at (1, 1) sized 42 × 14.
      IRectangle backgroundRect = GeometryFactory.buildRectangle(strokeWidth, strokeWidth, this.innerSize.width, this.innerSize.height);
      StyleBuilder._applyAllStyle(renderer, this.GetBackgroundStyle());
      renderer.drawRect(backgroundRect.left, backgroundRect.top, backgroundRect.width, backgroundRect.height, null, null);
      renderer.restoreTransform();
      IRectangle textRect = GeometryFactory.buildRectangle(strokeWidth / 2.0, strokeWidth / 2.0, this.outerSize.width - strokeWidth, this.outerSize.height - strokeWidth);
      foreach (ITextShape shape in this.BuildTextLayout()._buildGraphicsShapes(textRect))
      {
        shape.Draw(renderer);
      }
    }

    public virtual bool _contain(IPoint2 point)
    {
      ISize size = this.outerSize;
      // Local coordinates with half-open ranges: x in [0, width) and y in [0, height) of the outer
      // size.
      if (point.x < size.width && point.y < size.height && point.x >= 0 && point.y >= 0)
      {
        return true;
      }

      return false;
    }

    public bool _containStroke(IPoint2 point)
    {
      return false;
    }

    public IPoint2 _junction(ITransformMatrix matrix, PointAttachmentInfo info)
    {
      // Without a junction layouter, the joint is the bounding box center mapped through the
      // matrix.
      if (this.junctionLayouter == null)
      {
        return TransformHelper._transformPoint(matrix, this.GetBoundingBox().center, null);
      }

      return this.junctionLayouter._getJunction(matrix, info);
    }
  }
}
