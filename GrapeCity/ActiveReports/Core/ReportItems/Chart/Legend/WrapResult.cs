/*
 * Holds the wrapped lines and the canWrap flag, both fixed at construction because their setters
 * are private.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class WrapResult : IWrappedText
    {
        public WrapResult(List<string> a, bool b)
        {
            lines = a;
            canWrap = b;
        }

        public List<string> lines { get; private set; }

        public bool canWrap { get; private set; }
    }
}
