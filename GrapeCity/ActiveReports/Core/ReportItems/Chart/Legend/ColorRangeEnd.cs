/*
 * Describes one end of a color range as an optional numeric bound, to, and a color option. The
 * color setter passes every value through a ColorOptionValidator before storing it, while the
 * bound is stored as given whenever it changes. As with the other options, both fields are reset
 * before any JSON is applied.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ColorRangeEnd : OptionBase, IGradientRange, IChartOption
    {
        private System.Nullable<double> _to;
        
        private IColorOption _color;
        
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            false})]
        [ConverterAttribute(typeof(DoubleConverter), new object[] {
            false})]
        public System.Nullable<double> to { get {return this._to;} set {System.Nullable<double> oldOptionValue = this._to; System.Nullable<double> newOptionValue = value; if (oldOptionValue != newOptionValue) {this._to = value;}} }

        /// <summary>
        /// A new validator is built on each assignment with the flags false, true, false, false,
        /// and it receives a looked-up message and this object. Its return value, not the raw
        /// input, is what gets compared and stored.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            false})]
        [ConverterAttribute(typeof(CssColorConverter), new object[] {
            false})]
        [ConverterAttribute(typeof(ColorOptionConverter), new object[] {
            false})]
        [ValidatorAttribute(typeof(ColorOptionValidator), new object[] {
            false,
            true})]
        public IColorOption color { get {return _color;} set {value = new ColorOptionValidator(false, true, false, false).validate(value, ResourceStrings.LookupString("InvalidSchema", 62175), this); if ((object)_color != (object)value) {_color = value;} } }

        /// <summary>
        /// Because the fields are reset first and sourceData is applied after, values loaded from
        /// JSON are not overwritten by the defaults.
        /// </summary>
        public ColorRangeEnd(JsonElement? sourceData = null, bool? strictMode = null) : base(default(JsonElement?), strictMode)
        {
            this._to = default(System.Nullable<double>);
            this._color = null;

            if (sourceData.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ColorRangeEnd>(this, sourceData, strictMode);
            }
        }
    }
}
