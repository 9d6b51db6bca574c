/*
 * Top-level filter definition: an optionally named group of conditions joined by one operator.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class NamedFilter : IFilterDefinition, IConditionGroup, IOperatorCondition
  {
    /// <summary>
    /// Two shared instances with looked-up names and the same looked-up operator. Each has its own
    /// empty list, but every user of one instance sees the same list object.
    /// </summary>
    public static readonly NamedFilter _valueFilter = new NamedFilter(ResourceStrings.LookupString("", 61242), ResourceStrings.LookupString("", 62590), new System.Collections.Generic.List<IOperatorCondition>());
    public static readonly NamedFilter _categoryFilter = new NamedFilter(ResourceStrings.LookupString("", 58545), ResourceStrings.LookupString("", 62590), new System.Collections.Generic.List<IOperatorCondition>());

    public string Name {  get; private set; }

    public string _operator {  get; private set; }

    public System.Collections.Generic.List<IOperatorCondition> _conditions {  get; private set; }

    public NamedFilter(string name, string operatorName, System.Collections.Generic.List<IOperatorCondition> conditions)
    {
        this.Name = name;
        this._operator = operatorName;
        this._conditions = conditions;
    }
  }
}
