/*
 * Holds the operate string shared by the filter conditions that derive from it, on top of the
 * field-label options of its base. The constructor resets operate to null and then, only when a
 * JSON element is passed, applies it strictly to the new instance, so values from the JSON
 * override that default.
 */
using System;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class AbstractCondition : FieldLabelOptions, IFilterCondition, IFieldRef, IChartOption {
        private string _operate;

        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string operate
        {
            get {
                return _operate;
            }
            set {
                if(_operate != value)_operate = value;
            }
        }

        public AbstractCondition(System.Nullable<System.Text.Json.JsonElement> json = null, System.Nullable<bool> isRawOptions = null) : base(
                            default(System.Nullable<System.Text.Json.JsonElement>), isRawOptions
        )
        {
            _operate = null;
            if (json.HasValue) JsonHelper.ApplyStrictOptions<AbstractCondition>(this, json, isRawOptions);
        }
    }
}
