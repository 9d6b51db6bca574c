/*
 * Holds four corner radii for a shape, each a ValueOption. Every setter passes its value through a
 * BoundedValueValidator with a lower bound of 0 and no upper bound, then stores the result by
 * reference if it is a different instance. clone creates an instance with the same strict mode,
 * copies the base option state and passes each non-null radius through ValueOptionCloner's
 * _cloneOf.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CornerPositions : OptionBase, ICornerRadii, IChartOption, ICloneable<ICornerRadii>
    {
        private ValueOption _topLeft;
        
        private ValueOption _topRight;
        
        private ValueOption _bottomRight;
        
        private ValueOption _bottomLeft;
        
        /// <summary>
        /// The validator gets 0 as its lower bound and an empty double? as its upper bound. A
        /// radius of 10 clears the lower bound, a negative radius falls below it, and no value is
        /// too large. The validated result is what is compared and stored.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            false})]
        [ConverterAttribute(typeof(PixelPercentageValueConverter), new object[] {
            false,
            true,
            0,
            null,
            true,
            false})]
        [ConverterAttribute(typeof(PixelPercentageConverter), new object[] {
            false,
            0,
            null,
            true,
            false})]
        [ConverterAttribute(typeof(ConverterBase2), new object[] {
            false})]
        [ValidatorAttribute(typeof(BoundedValueValidator), new object[] {
            false,
            0,
            null})]
        public ValueOption topLeft { get {return _topLeft;} set {value = new BoundedValueValidator(false, new double?(0), new double?(), false, false, false).validate(value, ResourceStrings.LookupString("InvalidSchema", 60093), this); if ((object)_topLeft != (object)value) {_topLeft = value;} } }

        /// <summary>
        /// Validated exactly like topLeft. Only the message lookup key differs.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            false})]
        [ConverterAttribute(typeof(PixelPercentageValueConverter), new object[] {
            false,
            true,
            0,
            null,
            true,
            false})]
        [ConverterAttribute(typeof(PixelPercentageConverter), new object[] {
            false,
            0,
            null,
            true,
            false})]
        [ConverterAttribute(typeof(ConverterBase2), new object[] {
            false})]
        [ValidatorAttribute(typeof(BoundedValueValidator), new object[] {
            false,
            0,
            null})]
        public ValueOption topRight { get {return _topRight;} set {value = new BoundedValueValidator(false, new double?(0), new double?(), false, false, false).validate(value, ResourceStrings.LookupString("InvalidSchema", 61117), this); if ((object)_topRight != (object)value) {_topRight = value;} } }

        /// <summary>
        /// Validated exactly like topLeft. Only the message lookup key differs.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            false})]
        [ConverterAttribute(typeof(PixelPercentageValueConverter), new object[] {
            false,
            true,
            0,
            null,
            true,
            false})]
        [ConverterAttribute(typeof(PixelPercentageConverter), new object[] {
            false,
            0,
            null,
            true,
            false})]
        [ConverterAttribute(typeof(ConverterBase2), new object[] {
            false})]
        [ValidatorAttribute(typeof(BoundedValueValidator), new object[] {
            false,
            0,
            null})]
        public ValueOption bottomRight { get {return _bottomRight;} set {value = new BoundedValueValidator(false, new double?(0), new double?(), false, false, false).validate(value, ResourceStrings.LookupString("InvalidSchema", 59241), this); if ((object)_bottomRight != (object)value) {_bottomRight = value;} } }

        /// <summary>
        /// Validated exactly like topLeft. Only the message lookup key differs.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            false})]
        [ConverterAttribute(typeof(PixelPercentageValueConverter), new object[] {
            false,
            true,
            0,
            null,
            true,
            false})]
        [ConverterAttribute(typeof(PixelPercentageConverter), new object[] {
            false,
            0,
            null,
            true,
            false})]
        [ConverterAttribute(typeof(ConverterBase2), new object[] {
            false})]
        [ValidatorAttribute(typeof(BoundedValueValidator), new object[] {
            false,
            0,
            null})]
        public ValueOption bottomLeft { get {return _bottomLeft;} set {value = new BoundedValueValidator(false, new double?(0), new double?(), false, false, false).validate(value, ResourceStrings.LookupString("InvalidSchema", 61531), this); if ((object)_bottomLeft != (object)value) {_bottomLeft = value;} } }

        /// <summary>
        /// All four radii start null and the JSON, if any, is applied afterwards, so the resets
        /// cannot overwrite loaded values.
        /// </summary>
        public CornerPositions(JsonElement? sourceData = null, bool? strictMode = null) : base(default(JsonElement?), strictMode)
        {
            this._topLeft = null;
            this._topRight = null;
            this._bottomRight = null;
            this._bottomLeft = null;

            if (sourceData.HasValue)
            {
                JsonHelper.ApplyStrictOptions<CornerPositions>(this, sourceData, strictMode);
            }
        }
        
        /// <summary>
        /// The copy gets the original's strict mode, and _setOption(option()) carries over the base
        /// state before the radii are filled in. The radii are written to the fields directly, so
        /// the copy skips the validators.
        /// </summary>
        public ICornerRadii clone()
        {
            CornerPositions ret = new CornerPositions(null, this._strictMode);
            ret._setOption(this.option());
            // A null radius stays null and is never passed to the cloner. The four fields are
            // independent, so writing bottomLeft before bottomRight has no effect on the result.
            ret._topLeft = ((object)this._topLeft == null)?null:ValueOptionCloner._valueOptionCloneMarker._cloneOf(this._topLeft);
            ret._topRight = ((object)this._topRight == null)?null:ValueOptionCloner._valueOptionCloneMarker._cloneOf(this._topRight);
            ret._bottomLeft = ((object)this._bottomLeft == null)?null:ValueOptionCloner._valueOptionCloneMarker._cloneOf(this._bottomLeft);
            ret._bottomRight = ((object)this._bottomRight == null)?null:ValueOptionCloner._valueOptionCloneMarker._cloneOf(this._bottomRight);
            return ret;
        }
    }
}
