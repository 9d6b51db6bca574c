/*
 * Stores one name and value pair for a rule action's property list. The value is an untyped object
 * and, unlike name, carries no converter attribute.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;
using System;



namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RuleActionProperty : OptionBase, RuleProperty, IChartOption
    {
        #region name
        private string _name;

        [Converter(typeof(StringConverter), true)]
        [Converter(typeof(ObjectConverter), true)]
        public string name
        {
            get
            {
                return this._name;
            }
            set
            {
                if (this._name != value)
                {
                    this._name = value;
                }
            }
        }
        #endregion

        #region value
        private object _value;

        public object value
        {
            get
            {
                return this._value;
            }
            set
            {
                // Between two object-typed operands, != compares references. Assigning an equal
                // but separately boxed number, or another string instance with the same text,
                // still replaces the stored value.
                if (this._value != value)
                {
                    this._value = value;
                }
            }
        }
        #endregion

        public RuleActionProperty(JsonElement? json = null, bool? strictMode = null) : base((JsonElement?)null, strictMode)
        {
            this._name = null;
            this._value = null;
            if ((json.HasValue))
            {
                JsonHelper.ApplyStrictOptions<RuleActionProperty>(this, json, strictMode);
                return;
            }
        }
    }
}
