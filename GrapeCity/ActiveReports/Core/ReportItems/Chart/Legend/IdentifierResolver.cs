/*
 * Resolves an identifier name against a chart point. One reserved name yields the point itself,
 * even when it is null. A longer name that starts with a set prefix has that prefix cut off, and
 * the rest is read from the point as a sliced path. Any other name gives null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class IdentifierResolver
    {
        public static object getIdentifierValue(IPointView2 point, string name)
        {
            if (name == ResourceStrings.LookupString("", 60111))
            {
                return point;
            }
            if ((name.Length > EmbeddedArrays.GetInt(31)) && ((StringUtil.substring(name, 0, EmbeddedArrays.GetDouble(51)) == ResourceStrings.LookupString("", 58523)) && (point != null)))
            {
                SlicedPathProvider provider = new SlicedPathProvider(StringUtil.substring(name, EmbeddedArrays.GetDouble(51)));
                return provider._getValue(point);
            }
            return null;
        }
    }
}
