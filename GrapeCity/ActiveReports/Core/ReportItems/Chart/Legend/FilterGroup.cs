/*
 * Nested node of a filter tree that combines its child conditions under one operator name.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class FilterGroup : IConditionGroup, IOperatorCondition
  {
    public string _operator {  get; private set; }

    public System.Collections.Generic.List<IOperatorCondition> _conditions {  get; private set; }

    public FilterGroup(string operatorName, System.Collections.Generic.List<IOperatorCondition> conditions)
    {
        this._operator = operatorName;
        // The list is kept by reference, so later changes to the caller's list show through
        // _conditions.
        this._conditions = conditions;
    }
  }
}
