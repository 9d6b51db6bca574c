/*
 * Copies an annotation option. A source that can clone itself does so. Otherwise a new
 * AnnotationLabel is made with the source's strict-mode flag and raw option, and then the common
 * data-label fields and the annotation-only fields are copied onto it.
 */
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataLabelOptionCloner4 : ICloner<AnnotationOption>
    {
        public AnnotationOption _cloneOf(AnnotationOption source)
        {
            if (source is ICloneable<AnnotationOption>)
            {
                return ((ICloneable<AnnotationOption>)source).clone();
            }

            System.Nullable<bool> strictMode;
            if (source is IStrictModeOption)
            {
                strictMode = ((IStrictModeOption)source)._strictMode;
            }
            else
            {
                strictMode = default(System.Nullable<bool>);
            }

            AnnotationLabel clone = new AnnotationLabel(default(System.Nullable<JsonElement>), strictMode);
            clone._setOption(source.option());
            CopyProperties(source, clone);
            return clone;
        }

        private void CopyProperties(AnnotationOption source, AnnotationOption target)
        {
            // The shared data-label fields are copied first; the assignments below add the
            // annotation-specific ones.
            DataLabelOptionCloner._dataLabelOptionCloneMaker.Copy(source, target);
            target.offset = source.offset;
            target.position = source.position;
            target.placement = source.placement;
            target.angle = source.angle;
            target.relativeAngle = source.relativeAngle;
            target.shape = source.shape;
            // The connecting line style goes through the style cloner instead of being assigned
            // like the fields above; a null style stays null.
            target.connectingLineStyle = source.connectingLineStyle == null
                ? null
                : StyleOptionCloner._styleOptionCloneMaker._cloneOf(source.connectingLineStyle);
        }
    }
}
