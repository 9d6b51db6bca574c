/*
 * Carries a legend item's label text and an optional text style. Both start as null and can be
 * filled from a JSON element passed to the constructor.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Text.Json;

    internal class LabelOptions : OptionBase, ILegendItem2, IChartOption
    {
        private string text_;
        private TextStyleOption textStyle_;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string text
        {
            get
            {
                return this.text_;
            }

            set
            {
                // Null is ignored rather than stored, so once text is set this setter cannot clear
                // it. Any non-null value is written, even one equal to the current text.
                if (!(value is null))
                {
                    this.text_ = value;
                }
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_TextStyleOption" })]
        public TextStyleOption textStyle
        {
            get
            {
                return this.textStyle_;
            }

            set
            {
                // Reference comparison, so a different style object is stored even if it holds the
                // same settings.
                if (!(ReferenceEquals(this.textStyle_, value)))
                {
                    this.textStyle_ = value;
                }
            }
        }

        public LabelOptions(JsonElement? element = null, bool? strict = null) : base(null, strict)
        {
            this.text_ = null;
            this.textStyle_ = null;
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<LabelOptions>(this, element, strict);
            }
        }
    }
}
