/*
 * Adds a padding value to the inherited text style, which lets the type serve as a padded text
 * style. Padding starts as null and can be set from a JSON element.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Text.Json;

    internal class PaddingOptions : TextStyle, IPaddedTextStyle, TextStyleOption, IChartOption
    {
        private PaddingOption padding_;

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ThicknessConverter), new object[] { false })]
        [Converter(typeof(PixelBoxSpacingConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_PaddingOption", true })]
        public PaddingOption padding
        {
            get
            {
                return this.padding_;
            }

            set
            {
                // Reference comparison, so only a different object instance replaces the stored
                // padding.
                if (!(ReferenceEquals(this.padding_, value)))
                {
                    this.padding_ = value;
                }
            }
        }

        public PaddingOptions(JsonElement? element = null, bool? strict = null) : base(null, strict)
        {
            // The base is built without the element. The element is applied only here, after
            // padding has been reset to null.
            this.padding_ = null;
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<PaddingOptions>(this, element, strict);
            }
        }
    }
}
