/*
 * Annotation view tied to one point view: it creates its annotation at construction, applies the
 * option offset, and binds to the point's attachment manager. Layout and rendering are further
 * limited to views whose recorded attachment key matches a fixed value.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal abstract class BoundAnnotationView<TOption, TDefinition, TOwner> : AnnotationViewBase<TOption, TDefinition, TOwner>
      where TOption : IStyled
      where TDefinition : IOverlayDefinition
      where TOwner : IAnnotationOverlayView, IDefinitionProvider<TDefinition>, IDataSource<TOption>
  {
    protected readonly IPointView hostView;

    /// <summary>
    /// Called from this class's constructor, so it runs before any derived constructor body;
    /// overrides must not rely on state set there.
    /// </summary>
    protected abstract IAnnotation CreateAnnotation();

    public BoundAnnotationView(TOwner owner, IPointView pointView) : base(owner)
    {
      hostView = pointView;
      _updateAnnotation(CreateAnnotation());
      // The offset is copied onto the annotation only when the option value parses to a point.
      IPoint offset = ChartGeometryHelpers._parseCoordinateValue(_owner._getAnnotationOverlayOption().offset);
      if (offset != null)
      {
        annotation.xOffset = offset.x;
        annotation.yOffset = offset.y;
      }
      _bindPointView(pointView);
    }

    protected override string ComputeId()
    {
      // The id comes from a fixed prefix plus the host and owner ids, so the same point and
      // overlay pair always hashes to the same id.
      return HashHelper._hashCode(ResourceStrings.LookupString("", 59442) + hostView.Id() + _owner.Id());
    }

    public void _bindPointView(IPointView pointView)
    {
      if (pointView != null)
      {
        AttachmentAgentRegistry am = pointView._getAttachmentAgentManager();
        // On success, the point view becomes the parent, and the stored key is "OffsetX,OffsetY".
        if (_bindAttachmentManager(am, "OffsetX,OffsetY"))
        {
          parentView = pointView;
        }
      }
    }

    protected override bool ShouldLayoutAnnotation()
    {
      // Layout goes ahead only when the recorded key equals "OverlayItemAnnotation" and the base
      // checks also pass; otherwise it is skipped.
      if (AttachmentKey == "OverlayItemAnnotation")
      {
        return base.ShouldLayoutAnnotation();
      }
      return false;
    }

    protected override bool ShouldRenderAnnotation()
    {
      // Rendering follows the same key gate as layout.
      if (AttachmentKey == "OverlayItemAnnotation")
      {
        return base.ShouldRenderAnnotation();
      }
      return false;
    }
  }
}
