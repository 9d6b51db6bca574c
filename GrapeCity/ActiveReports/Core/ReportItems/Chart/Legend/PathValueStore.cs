/*
 * Stores values in a tree of nested string-keyed dictionaries, addressed by a list of path
 * segments. Set creates missing intermediate levels; Get walks the same levels and returns null
 * when any step is absent, null or not an object.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PathValueStore : IIndexedAccessor
    {
        private readonly Dictionary<string, object> root;

        public PathValueStore()
        {
            root = new Dictionary<string, object>();
        }

        public ValueResult Get(List<string> a)
        {
            var b = (object)root;
            var c = 0;

            while (c < a.Count)
            {
                if (c == a.Count - 1)
                {
                    // A present key that holds null still yields a ValueResult, which tells it
                    // apart from an absent key.
                    if (!b._hasProperty(a.Get(c), false))
                        break;

                    return new ValueResult(b._getPropertyValue(a.Get(c)));
                }

                b = b._getPropertyValue(a.Get(c));

				if (b == null)
				{
					break;
				}

                if (b.TypeOf() != "object")
                    break;

                c++;
            }

            return null;
        }

        public void Set(List<string> a, object b)
        {
            if (a.Count == 0)
                return;

            var c = (object)root;
            var d = 0;

            // Every segment except the last names a container level; e.g. ["a","b"] makes
            // root["a"] a new dictionary if it is absent, then sets its "b".
            while (d < a.Count - 1)
            {
                var e = c._getPropertyValue(a.Get(d));
                if (e == null)
                {
                    e = new Dictionary<string, object>();
                    c._setPropertyValue(a.Get(d), e);
                }
                else if (c.TypeOf() != "object")
                    return;

                c = e;
                d += 1;
            }

            c._setPropertyValue(a.Get(a.Count - 1), b);
        }
    }
}
