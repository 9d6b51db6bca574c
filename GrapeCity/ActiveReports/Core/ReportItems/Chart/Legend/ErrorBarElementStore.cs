/*
 * Hosts an attachment shape, the content, inside a connector-line view that sizes, places and
 * draws it at a data point. Layout takes the point's attachment info from a point attachment
 * agent. It refreshes the content, copies the content's bounding box into the positioned shape
 * held as matrix transform info, and then applies the info. Rendering stops when that shape has no
 * connection point. Otherwise it refreshes the content for rendering and draws it in a group built
 * from matrixSource, which _init sets to null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using GrapeCity.ActiveReports.Core.ReportItems.Chart.Utility;
  using GrapeCity.ActiveReports.Core.ReportItems.Chart.View;
  using GrapeCity.DataVisualization.Chart;
  using GrapeCity.DataVisualization.Utilities;

  internal class ErrorBarElementStore<TContent> : ConnectorLine where TContent : IAttachmentAxis
  {
    private TContent content;

    public ErrorBarElementStore(double? first = default, double? second = default, double? third = default)
        : base(first, second, third)
    {
    }

    public TContent _getContent()
    {
      return this.content;
    }

    public void _setContent(TContent value)
    {
      this.content = value;
    }

    public void _init()
    {
      this.matrixSource = null;
    }

    public void _refreshSize(IChartRenderer renderer)
    {
      // With no content set, width and height keep their old values.
      if (!(this._getContent() != null))
      {
        return;
      }

      // The content is refreshed first, so the bounding box read next is the one produced for this
      // renderer.
      this.content._refresh(renderer);
      IRectangle box = this.content.GetBoundingBox();
      this.width = box.width;
      this.height = box.height;
    }

    /// <summary>
    /// The content computes the junction point from the transform matrix and the attachment info.
    /// </summary>
    protected override IPoint2 __neac246d156cce3167223053c(PointAttachmentInfo info, ITransformMatrix matrix)
    {
      return this.content._junction(matrix, info);
    }

    protected override void LayoutAttachment(IChartRenderer renderer, IAttachmentAgent agent, IRenderContext context)
    {
      if (this._getContent() == null)
      {
        return;
      }

      // Only point attachment agents are handled; any other agent leaves the layout as it was.
      if (!(agent is PointAttachmentAgent))
      {
        return;
      }

      PointAttachmentInfo info = (agent as PointAttachmentAgent).pointAttachmentInfo(this);

      // A null attachment info for this element skips both the transform update and the info
      // application.
      if (info != null)
      {
        this.UpdateTransformFromContent(renderer);
        this.ApplyAttachmentInfo(info);
      }
    }

    private void UpdateTransformFromContent(IChartRenderer renderer)
    {
      this._refreshSize(renderer);
      
      if (this.content != null)
      {
        IRectangle box = this.content.GetBoundingBox();
        // The matrix transform info must be an IPositionedShape, because the result of the as-cast
        // is used without a null check.
        IPositionedShape shape = this._getMatrixTransformInfo() as IPositionedShape;
        shape._setLeft(box.left);
        shape._setTop(box.top);
        shape._setWidth(box.width);
        shape._setHeight(box.height);
      }
    }

    protected override void RenderContent(IChartRenderer renderer, IRenderContext context)
    {
      // The same IPositionedShape rule holds here, and the content must be set, since it is used
      // below without a check.
      if ((this._getMatrixTransformInfo() as IPositionedShape)._getConnectionPoint() == null)
      {
        return;
      }

      this.content._renderRefresh(renderer);
      renderer.drawGroup(null, null, this.matrixSource, new ChartViewAction(this.DrawContent));
    }

    public void _updateTransformInfo(ITransform2 value)
    {
      this.transformInfo = value;
    }

    private void DrawContent(IChartRenderer renderer)
    {
      this.content.Draw(renderer);
    }
  }
}
