/*
 * Adds cloning to TextStyle behind the TextStyleOption interface. Unlike the other options, its
 * constructor hands the JSON straight to the base.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TextStyleOption2 : TextStyle
      , TextStyleOption, IChartOption, ICloneable<TextStyleOption>
    {
        public TextStyleOption2(System.Text.Json.JsonElement? json = null, bool? strictMode = null)
          : base(json, strictMode)
        {
        }

        public TextStyleOption clone()
        {
            TextStyleOption2 copy = default;
            System.Text.Json.JsonElement? json = default;
            // A copy made without JSON is filled by _setOption and then by CopyTo, which writes
            // this object's TextStyle state into it.
            copy = new TextStyleOption2(json, _strictMode);
            copy._setOption(option());
            CopyTo(copy);
            return copy;
        }
    }
}
