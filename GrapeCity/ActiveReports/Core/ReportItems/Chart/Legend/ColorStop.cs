/*
 * Stores one gradient stop offset as a string, null by default and set from a JSON element when
 * one is given.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Text.Json;

    internal class ColorStop : OptionBase, IOffset, IChartOption
    {
        private string offset_;

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(StringConverter), new object[] { false })]
        public string offset
        {
            get
            {
                return this.offset_;
            }

            set
            {
                // Ordinal string inequality, so the field is written whenever the text changes,
                // including changes to or from null.
                if (value != this.offset_)
                {
                    this.offset_ = value;
                }
            }
        }

        public ColorStop(JsonElement? element = null, bool? strict = null) : base(null, strict)
        {
            this.offset_ = null;
            // The offset is reset to null before the element is applied, so the reset cannot
            // overwrite anything the element sets.
            if (element.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ColorStop>(this, element, strict);
            }
        }
    }
}
