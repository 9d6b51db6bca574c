/*
 * Describes a chart data field together with how its values are labelled, aggregated, sorted and
 * filtered. Every setter stores its value directly without validation. The constructor resets each
 * field to an unset or false state and then applies a JSON element when one is passed. After
 * construction without JSON, field, label, sort and filter are null, aggregate has no value and
 * excludeNulls is false.
 */
using System;
using System.Collections.Generic;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataFieldOption2 : EmptyOptions, IFieldFilter, ChartAxis2, IChartOption {
        private string _field;
        private string _label;
        /// <summary>
        /// Null stands for no aggregate chosen, which differs from every Aggregate member.
        /// </summary>
        private GrapeCity.DataVisualization.Options.Aggregate? _aggregate;
        /// <summary>
        /// A plain bool, so unlike aggregate it has no unset state; false is its starting value.
        /// </summary>
        private bool _excludeNulls;
        private List<SortOption> _sort;
        /// <summary>
        /// Holds a single condition; several conditions can be combined through a ConditionGroup,
        /// which is itself an IFilterCondition.
        /// </summary>
        private IFilterCondition _filter;

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(StringConverter), new object[] { false })]
        public string field
        {
            get {
                return _field;
            }
            set {
                if(_field != value)_field = value;
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(StringConverter), new object[] { false })]
        public string label
        {
            get {
                return _label;
            }
            set {
                if(_label != value)_label = value;
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(GrapeCity.DataVisualization.Options.Aggregate) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(GrapeCity.DataVisualization.Options.Aggregate) })]
        public GrapeCity.DataVisualization.Options.Aggregate? aggregate
        {
            get {
                return _aggregate;
            }
            set {
                // Lifted comparison: changing null to a member, one member to another, or a member
                // back to null each store the new value. Only an identical value, null included,
                // is skipped.
                GrapeCity.DataVisualization.Options.Aggregate? current = _aggregate;
                GrapeCity.DataVisualization.Options.Aggregate? incoming = value;
                if(!(current == incoming)) _aggregate = value;
            }
        }

        [Converter(typeof(BoolConverter), new object[] { true })]
        public bool excludeNulls
        {
            get {
                return _excludeNulls;
            }
            set {
                if(_excludeNulls != value)_excludeNulls = value;
            }
        }

        [Converter(typeof(NullFilteredListConverter), new object[] { true })]
        [Converter(typeof(ChartElementConverter), new object[] { true })]
        [Converter(typeof(OrderWrapperConverter), new object[] { true })]
        [Converter(typeof(PaletteWrapperConverter), new object[] { true })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        public List<SortOption> sort
        {
            get {
                return _sort;
            }
            set {
                // The list is kept by reference, so the caller and this object share it, and
                // changes to its items are seen by both.
                if(_sort != value)_sort = value;
            }
        }

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ChoiceConverter), new object[] { true })]
        public IFilterCondition filter
        {
            get {
                return _filter;
            }
            set {
                // Any IFilterCondition is accepted, including a ConditionGroup whose conditions
                // may themselves be groups.
                if(_filter != value)_filter = value;
            }            
        }

        public DataFieldOption2(System.Nullable<System.Text.Json.JsonElement> json = null, System.Nullable<bool> isRawOptions = null) : base(
                    default(System.Nullable<System.Text.Json.JsonElement>), isRawOptions            
        )
        {
            // Every field is reset before the JSON step so that a JSON element only has to supply
            // the members it names.
            _field = null;
            _label = null;
            _aggregate = default(GrapeCity.DataVisualization.Options.Aggregate?);
            _excludeNulls = false;
            _sort = null;
            _filter = null;
            // Applied last so that JSON values override the resets above.
            if(json.HasValue) JsonHelper.ApplyStrictOptions<DataFieldOption2>(this, json, isRawOptions);
        }
    }
}
