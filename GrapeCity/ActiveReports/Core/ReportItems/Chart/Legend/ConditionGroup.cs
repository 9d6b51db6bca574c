/*
 * Represents a group of filter conditions that is itself an IFilterCondition. Groups can therefore
 * nest inside other groups or stand wherever a single condition is expected.
 */
using System;
using System.Collections.Generic;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ConditionGroup : AbstractCondition, IFilterGroup, IFilterCondition, IFieldRef, IChartOption {
        private List<IFilterCondition> _conditions;

        [Converter(typeof(NonNullItemListConverter), new object[] { true })]
        [Converter(typeof(ChoiceWrapperConverter), new object[] { true })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        public List<IFilterCondition> conditions
        {
            get {
                return _conditions;
            }
            set {
                // The setter stores the list reference it is given, so later changes the caller
                // makes to that list show up in this group.
                if(_conditions != value)_conditions = value;
            }
        }

        public ConditionGroup(System.Nullable<System.Text.Json.JsonElement> json = null, System.Nullable<bool> isRawOptions = null) : base(
                            default(System.Nullable<System.Text.Json.JsonElement>), isRawOptions
        )
        {
            // Null, not an empty list, is the starting state, so code reading conditions must
            // handle null.
            _conditions = null;
            if (json.HasValue) JsonHelper.ApplyStrictOptions<ConditionGroup>(this, json, isRawOptions);
        }
    }
}
