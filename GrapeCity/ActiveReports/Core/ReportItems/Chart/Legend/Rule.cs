/*
 * Holds one rule: a condition string, a type string and a list of actions. Each action is an
 * IRuleAction, such as RuleAction, which in turn lists RuleActionProperty name and value pairs, so
 * the three types form a small tree read from JSON. All three fields start null and are filled
 * only from JSON passed to the constructor or through the setters. The class has no clone method.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;
using System;
using System.Collections.Generic;



namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class Rule : OptionBase, IRule, IChartOption
    {
        #region condition
        private string _condition;

        [Converter(typeof(StringConverter), true)]
        [Converter(typeof(ObjectConverter), true)]
        public string condition
        {
            get
            {
                return this._condition;
            }
            set
            {
                if (this._condition != value)
                {
                    this._condition = value;
                }
            }
        }
        #endregion

        #region type
        private string _type;

        [Converter(typeof(StringConverter), true)]
        [Converter(typeof(ObjectConverter), true)]
        public string type
        {
            get
            {
                return this._type;
            }
            set
            {
                if (this._type != value)
                {
                    this._type = value;
                }
            }
        }
        #endregion

        #region actions
        /// <summary>
        /// The list is held by reference and the setter compares only references. Adding to or
        /// removing from the current list changes this rule without passing through the setter, and
        /// assigning the same instance again does nothing.
        /// </summary>
        private List<IRuleAction> _actions;

        [Converter(typeof(ObjectConverter), true)]
        [Converter(typeof(ElementListConverter), true, "_RuleActionOption")]
        [Converter(typeof(NamedItemListConverter), true, "_RuleActionOption")]
        public List<IRuleAction> actions
        {
            get
            {
                return this._actions;
            }
            set
            {
                if (this._actions != value)
                {
                    this._actions = value;
                }
            }
        }
        #endregion

        public Rule(JsonElement? json = null, bool? strictMode = null) : base((JsonElement?)null, strictMode)
        {
            this._condition = null;
            this._type = null;
            this._actions = null;
            if ((json.HasValue))
            {
                JsonHelper.ApplyStrictOptions<Rule>(this, json, strictMode);
                return;
            }
        }
    }
}
