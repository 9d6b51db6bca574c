/*
 * Represents a gradient stop as a color string and a nullable position. Both setters run the input
 * through a validator before storing it. clone builds a new instance with the same strict mode,
 * copies the base option state and then copies the two fields.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ColorStop3 : OptionBase, IGradientStop2, IChartOption, ICloneable<IGradientStop2>
    {
        private string _color;
        
        private System.Nullable<double> _stop;
        
        /// <summary>
        /// The validator's result replaces the input before the comparison. String != compares
        /// content, so assigning an equal string changes nothing.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(StringConverter), new object[] {
            true})]
        [ValidatorAttribute(typeof(ColorStringValidator), new object[] {
            true,
            false,
            false})]
        public string color { get {return _color;} set {value = new ColorStringValidator(true, false, false).validate(value, ResourceStrings.LookupString("InvalidSchema", 57507), this); if (_color != value) {_color = value;}} }

        /// <summary>
        /// The validator is given 0 and 1 as its bounds, so a position such as 0.25 lies inside
        /// them. Like color, it is the validated value that is stored.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(DoubleConverter), new object[] {
            true})]
        [ValidatorAttribute(typeof(NullableDoubleValidator), new object[] {
            false,
            0,
            1,
            true})]
        public System.Nullable<double> stop { get {return _stop;} set {value = new NullableDoubleValidator(false, new double?(0), new double?(1), true, false, false, false).validate(value, ResourceStrings.LookupString("InvalidSchema", 60713), this); if (_stop.HasValue || _stop != value) {_stop = value;}} }

        public ColorStop3(JsonElement? sourceData = null, bool? strictMode = null) : base(default(JsonElement?), strictMode)
        {
            this._color = null;
            this._stop = default(System.Nullable<double>);

            if (sourceData.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ColorStop3>(this, sourceData, strictMode);
            }
        }
        
        /// <summary>
        /// The fields are written straight to the copy, so the validators do not run again. A
        /// string and a nullable double can be shared safely because neither can be changed in
        /// place.
        /// </summary>
        public IGradientStop2 clone()
        {
            ColorStop3 ret = new ColorStop3(null, this._strictMode);
            ret._setOption(this.option());
            ret._color = this._color;
            ret._stop = this._stop;
            return ret;
        }
    }
}
