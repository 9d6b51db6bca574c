/*
 * Holds the settings for a legend that aggregates its entries: an optional aggregate kind, a sort
 * option and a list of rule items, on top of the field label settings it inherits. Each setter
 * stores the new value only when it differs from the current one. The constructor resets the three
 * fields and, if JSON is given, then hands it with the strict flag to
 * JsonHelper.ApplyStrictOptions.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AggregatedLegend : FieldLabelOptions, IRangeGroup, IFieldRef, IChartOption
    {
        private System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> _aggregate;
        
        private SortOption _sort;
        
        private System.Collections.Generic.List<IRuleItem> _items;
        
        /// <summary>
        /// The value is a nullable enum compared with lifted !=. Assigning null while it is already
        /// null, or assigning the same kind again, leaves the field untouched.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(EnumConverter2), new object[] {
            true,
            typeof(GrapeCity.DataVisualization.Options.Aggregate)})]
        [ConverterAttribute(typeof(EnumConverter), new object[] {
            true,
            typeof(GrapeCity.DataVisualization.Options.Aggregate)})]
        public System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregate { get {return this._aggregate;} set {System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> oldOptionValue = this._aggregate; System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> newOptionValue = value; if (oldOptionValue != newOptionValue) {this._aggregate = value;}} }

        /// <summary>
        /// The check is by reference, so a different SortOption instance with identical content
        /// still replaces the stored one.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(AceObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(OrderTypeConverter2), new object[] {
            true})]
        [ConverterAttribute(typeof(OrderTypeConverter), new object[] {
            true})]
        public SortOption sort { get {return this._sort;} set {if ((object)this._sort != (object)value) {this._sort = value;}} }

        /// <summary>
        /// The list is kept as given, not copied, and the check is by reference. Edits made through
        /// the getter to the same list therefore show here without any setter call.
        /// </summary>
        [ConverterAttribute(typeof(NamedItemListConverter), new object[] {
            true,
            "_LegendItemEncodingOption"})]
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(ElementListConverter), new object[] {
            true,
            "_LegendItemEncodingOption"})]
        public System.Collections.Generic.List<IRuleItem> items { get {return this._items;} set {if ((object)this._items != (object)value) {this._items = value;}} }

        /// <summary>
        /// The base receives no JSON, only strictMode, so loading happens here after the fields are
        /// reset. Applying the data before the resets would let them wipe the loaded values.
        /// </summary>
        public AggregatedLegend(JsonElement? sourceData = null, bool? strictMode = null) : base(default(JsonElement?), strictMode)
        {
            this._aggregate = default(System.Nullable<GrapeCity.DataVisualization.Options.Aggregate>);
            this._sort = null;
            this._items = null;
            // With no sourceData the object stays empty: aggregate, sort and items are all null.
            if (sourceData.HasValue)
            {
                JsonHelper.ApplyStrictOptions<AggregatedLegend>(this, sourceData, strictMode);
            }
        }
    }
}
