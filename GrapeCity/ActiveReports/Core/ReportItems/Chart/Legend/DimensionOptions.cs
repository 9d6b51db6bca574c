/*
 * Gathers the settings for a distinct transform over one field: the field and its label, a sort
 * option, a filter condition, two flags and an optional date mode. The string and bool setters
 * compare by value, sort and filter compare by reference, and the nullable date mode uses lifted
 * !=. The constructor resets every field, setting the flags to false, before it applies any JSON.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DimensionOptions : OptionBase, IDistinctTransform, IFieldRef, IChartOption
    {
        private string _field;
        
        private string _label;
        
        private SortOption _sort;
        
        private bool _excludeNulls;
        
        private IFilterCondition _filter;
        
        private bool _onlySortBeforeGrouping;
        
        private System.Nullable<GrapeCity.DataVisualization.Options.DateMode> _dateMode;
        
        /// <summary>
        /// field is the only property here whose attributes pass false as their first argument. All
        /// the others pass true.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            false})]
        [ConverterAttribute(typeof(StringConverter), new object[] {
            false})]
        public string field { get {return this._field;} set {if (this._field != value) {this._field = value;}} }

        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(StringConverter), new object[] {
            true})]
        public string label { get {return this._label;} set {if (this._label != value) {this._label = value;}} }

        /// <summary>
        /// Compared by reference, so an equal but distinct SortOption still replaces the stored
        /// one.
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
        /// The flag starts false in the constructor. A bool cannot be unset, so afterwards an
        /// omitted value and an explicit false cannot be told apart.
        /// </summary>
        [ConverterAttribute(typeof(BoolConverter), new object[] {
            true})]
        public bool excludeNulls { get {return this._excludeNulls;} set {if (this._excludeNulls != value) {this._excludeNulls = value;}} }

        /// <summary>
        /// The filter is held by reference and is neither copied nor validated here.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(ChoiceConverter), new object[] {
            true})]
        public IFilterCondition filter { get {return this._filter;} set {if ((object)this._filter != (object)value) {this._filter = value;}} }

        /// <summary>
        /// Like excludeNulls, this starts false, so an absent value reads the same as false.
        /// </summary>
        [ConverterAttribute(typeof(BoolConverter), new object[] {
            true})]
        public bool onlySortBeforeGrouping { get {return this._onlySortBeforeGrouping;} set {if (this._onlySortBeforeGrouping != value) {this._onlySortBeforeGrouping = value;}} }

        /// <summary>
        /// Stays null unless it is set. Assigning null to an unset value, or repeating the same
        /// mode, leaves the field unchanged.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] {
            true})]
        [ConverterAttribute(typeof(EnumConverter2), new object[] {
            true,
            typeof(GrapeCity.DataVisualization.Options.DateMode)})]
        [ConverterAttribute(typeof(EnumConverter), new object[] {
            true,
            typeof(GrapeCity.DataVisualization.Options.DateMode)})]
        public System.Nullable<GrapeCity.DataVisualization.Options.DateMode> dateMode { get {return this._dateMode;} set {System.Nullable<GrapeCity.DataVisualization.Options.DateMode> oldOptionValue = this._dateMode; System.Nullable<GrapeCity.DataVisualization.Options.DateMode> newOptionValue = value; if (oldOptionValue != newOptionValue) {this._dateMode = value;}} }

        /// <summary>
        /// The dateMode reset sits among the others, but the order does not matter as long as every
        /// reset comes before ApplyStrictOptions.
        /// </summary>
        public DimensionOptions(JsonElement? sourceData = null, bool? strictMode = null) : base(default(JsonElement?), strictMode)
        {
            this._field = null;
            this._label = null;
            this._dateMode = default(System.Nullable<GrapeCity.DataVisualization.Options.DateMode>);
            this._sort = null;
            this._excludeNulls = false;
            this._filter = null;
            this._onlySortBeforeGrouping = false;
            if (sourceData.HasValue)
            {
                JsonHelper.ApplyStrictOptions<DimensionOptions>(this, sourceData, strictMode);
            }
        }
    }
}
