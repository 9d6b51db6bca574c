/*
 * Describes one rule action: the name of a target element and a list of properties, each a
 * RuleProperty such as RuleActionProperty. Both fields start null, and the constructor reads JSON
 * only when some is passed.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;
using System;
using System.Collections.Generic;



namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RuleAction : OptionBase, IRuleAction, IChartOption
    {
        #region targetElement
        private string _targetElement;

        [Converter(typeof(StringConverter), true)]
        [Converter(typeof(ObjectConverter), true)]
        public string targetElement
        {
            get
            {
                return this._targetElement;
            }
            set
            {
                if (this._targetElement != value)
                {
                    this._targetElement = value;
                }
            }
        }
        #endregion

        #region properties
        private List<RuleProperty> _properties;

        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(ElementListConverter), true, "_RuleActionPropertyOption")]
        [Converter(typeof(NamedItemListConverter), true, "_RuleActionPropertyOption")]
        public List<RuleProperty> properties
        {
            get
            {
                return this._properties;
            }
            set
            {
                if (this._properties != value)
                {
                    this._properties = value;
                }
            }
        }
        #endregion

        /// <summary>
        /// The base gets no JSON. Any JSON is handed to JsonHelper.ApplyStrictOptions after both
        /// fields are set to null, so the values it reads are not reset afterwards. With no JSON,
        /// both fields stay null.
        /// </summary>
        public RuleAction(JsonElement? json = null, bool? strictMode = null) : base((JsonElement?)null, strictMode)
        {
            this._targetElement = null;
            this._properties = null;
            if ((json.HasValue))
            {
                JsonHelper.ApplyStrictOptions<RuleAction>(this, json, strictMode);
                return;
            }
        }
    }
}
