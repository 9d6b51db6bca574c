/*
 * Produces copies of border-radius options. A source that implements ICloneable<IBorderRadius>
 * copies itself. Any other source is rebuilt as a new BorderRadius that takes the source's
 * strict-mode flag and option, and its horizontal and vertical radii are copied through the shared
 * corner-radius cloner.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BorderRadiusOptionCloner : ICloner<IBorderRadius>
    {

        public IBorderRadius _cloneOf(IBorderRadius a)
        {
            if (!(a is ICloneable<IBorderRadius>))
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
                // Strict mode comes from the source only when it implements IStrictModeOption;
                // otherwise null is passed. No JSON element is supplied.
                var b = new BorderRadius(default(JsonElement?), f_2_strictMode);
                b._setOption(a.option());
                // A null radius stays null on the copy instead of being turned into an empty
                // corner set.
                b.horizontalRadius =  a.horizontalRadius == null ? null : CornerRadiusOptionCloner._borderRadiusValueOptionCloneMaker._cloneOf(a.horizontalRadius);
                b.verticalRadius =  a.verticalRadius == null ? null : CornerRadiusOptionCloner._borderRadiusValueOptionCloneMaker._cloneOf(a.verticalRadius);
                return b;
            }
            return ((ICloneable<IBorderRadius>)a).clone();
        }
        public BorderRadiusOptionCloner()
        {
        }
        public static readonly BorderRadiusOptionCloner _borderRadiusOptionCloneMaker = new BorderRadiusOptionCloner();
    }
}
