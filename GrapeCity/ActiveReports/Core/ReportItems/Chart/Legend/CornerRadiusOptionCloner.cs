/*
 * Copies corner-radius options. A self-cloning source calls its own clone(). Any other source is
 * rebuilt as a new CornerPositions that takes the source's strict-mode flag and option, and each
 * of its four corner values is copied through the shared value cloner. Its static instance is the
 * one BorderRadiusOptionCloner calls for both its horizontal and vertical radii.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CornerRadiusOptionCloner : ICloner<ICornerRadii>
    {

        public ICornerRadii _cloneOf(ICornerRadii a)
        {
            if (!(a is ICloneable<ICornerRadii>))
            {
                bool? f_2_strictMode;
                if ((a is IStrictModeOption) == false)
                {
                    f_2_strictMode = null;
                }
                else
                {
                    f_2_strictMode = ((IStrictModeOption)a)._strictMode;
                }
                // The strict-mode flag is null when the source does not implement
                // IStrictModeOption, so the new object never receives a guessed value.
                var b = new CornerPositions(default(JsonElement?), f_2_strictMode);
                b._setOption(a.option());
                // Each corner is copied on its own. A null corner stays null, so a source with
                // only topLeft set gives a copy with only topLeft set.
                b.topLeft =  a.topLeft == null ? null : ValueOptionCloner._valueOptionCloneMarker._cloneOf(a.topLeft);
                b.topRight =  a.topRight == null ? null : ValueOptionCloner._valueOptionCloneMarker._cloneOf(a.topRight);
                b.bottomLeft =  a.bottomLeft == null ? null : ValueOptionCloner._valueOptionCloneMarker._cloneOf(a.bottomLeft);
                b.bottomRight =  a.bottomRight == null ? null : ValueOptionCloner._valueOptionCloneMarker._cloneOf(a.bottomRight);
                return b;
            }
            return ((ICloneable<ICornerRadii>)a).clone();
        }
        public CornerRadiusOptionCloner()
        {
        }
        public static readonly CornerRadiusOptionCloner _borderRadiusValueOptionCloneMaker = new CornerRadiusOptionCloner();
    }
}
