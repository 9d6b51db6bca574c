/*
 * Stores three color options for a shape: background, fill and stroke. Each setter runs the value
 * through a ColorOptionValidator built with all flags false, then stores the result. Fill and
 * stroke override members of the base type, while backgroundColor is declared only here.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ShapeStyle : StrictCloneableOption, IBackgroundStyle, StyleOption, IChartOption
    {
        private IColorOption _backgroundColor;
        
        private IColorOption _stroke;
        
        private IColorOption _fill;
        
        /// <summary>
        /// The validator's return value, not the raw input, is what ends up in the field.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(CssColorConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(ColorOptionConverter), new object[] {
            true})]
        [ValidatorAttribute(typeof(ColorOptionValidator), new object[] {
            false})]
        public IColorOption backgroundColor { get {return _backgroundColor;} set {value = new ColorOptionValidator(false, false, false, false).validate(value, ResourceStrings.LookupString("InvalidSchema", 61431), this); if (_backgroundColor == null || (object)_backgroundColor != (object)value) {_backgroundColor = value;} } }

        /// <summary>
        /// Because this overrides the base Fill, code that holds the base type still reads and
        /// writes _fill through this validator.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(CssColorConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(ColorOptionConverter), new object[] {
            true})]
        [ValidatorAttribute(typeof(ColorOptionValidator), new object[] {
            false})]
        public override IColorOption Fill { get {return _fill;} set {value = new ColorOptionValidator(false, false, false, false).validate(value, ResourceStrings.LookupString("InvalidSchema", 58375), this); if ((object)_fill != (object)value) {_fill = value;} } }

        /// <summary>
        /// Follows the same pattern as Fill: the value is validated, then stored if it is a
        /// different reference.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(CssColorConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(ColorOptionConverter), new object[] {
            true})]
        [ValidatorAttribute(typeof(ColorOptionValidator), new object[] {
            false})]
        public override IColorOption stroke { get {return _stroke;} set {value = new ColorOptionValidator(false, false, false, false).validate(value, ResourceStrings.LookupString("InvalidSchema", 61649), this); if ((object)_stroke != (object)value) {_stroke = value;} } }

        /// <summary>
        /// All three colors start null, and any JSON is applied after the resets so that loaded
        /// values survive.
        /// </summary>
        public ShapeStyle(JsonElement? sourceData = null, bool? strictMode = null) : base(default(JsonElement?), strictMode)
        {
            this._backgroundColor = null;
            this._fill = null;
            this._stroke = null;
            if (sourceData.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ShapeStyle>(this, sourceData, strictMode);
            }
        }
    }
}
