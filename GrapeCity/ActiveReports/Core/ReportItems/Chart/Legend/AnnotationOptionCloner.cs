/*
 * Copies a data-label callout option. A source that can clone itself returns its own clone. Any
 * other source gets a new Annotation instead, which takes the source's strict-mode flag when it
 * exposes one. The shared data-label fields, the callout fields and the source's raw option are
 * then copied onto it.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

internal class AnnotationOptionCloner : ICloner<IDataLabelCallout>
{
  public IDataLabelCallout _cloneOf(IDataLabelCallout source)
  {
    bool? strictMode = source is IStrictModeOption strictOption ? strictOption._strictMode : default(bool?);
    if (!(source is ICloneable<IDataLabelCallout> cloneable))
    {
      Annotation target = new Annotation(default(JsonElement?), strictMode);
      CopyCalloutProperties(source, target);
      target._setOption(source.option());
      return target;
    }
    return cloneable.clone();
  }

  private void CopyCalloutProperties(IDataLabelCallout source, IDataLabelCallout target)
  {
    DataLabelOptionCloner._dataLabelOptionCloneMaker.Copy(source, target);
    target.shape = source.shape;
    target.placement = source.placement;
    target.position = source.position;
    target.relativeAngle = source.relativeAngle;
    target.angle = source.angle;
    target.offset = source.offset;
    // The connecting line style is cloned rather than shared with the source, and a null style
    // stays null instead of reaching the style cloner.
    target.connectingLineStyle = source.connectingLineStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.connectingLineStyle);
  }
}
