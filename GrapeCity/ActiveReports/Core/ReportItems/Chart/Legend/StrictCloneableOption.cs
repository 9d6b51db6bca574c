/*
 * A FillStrokeStyle that can be cloned as a StyleOption. Unlike the sibling options, it passes the
 * raw JSON straight to its base constructor. clone copies the base options first, then the style
 * through CopyStyleTo.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class StrictCloneableOption : FillStrokeStyle, ICloneable<StyleOption>
    {
        public StrictCloneableOption(JsonElement? raw = null, bool? strictMode = null) : base(raw, strictMode)
        {
        }

        public StyleOption clone()
        {
            var result = new StrictCloneableOption(null, _strictMode);
            result._setOption(option());
            CopyStyleTo(result);
            return result;
        }
    }
}
