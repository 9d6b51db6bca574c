/*
 * Immutable leaf of a filter tree that pairs a resolved data field with an operator name, a
 * comparison value and options.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class FilterCondition : ICondition, IOperatorCondition
  {
    public string _operator {  get; private set; }

    public IDataField _dataField {  get; private set; }

    public ChartValue _value {  get; private set; }

    public IConditionConfig _config {  get; private set; }

    public FilterCondition(IDataField dataField, string operatorName, ChartValue value, IConditionConfig config = null)
    {
        this._dataField = dataField;
        this._operator = operatorName;
        this._value = value;
        // A missing config is replaced by FilterOptions built from a null ignore-case flag, so
        // _config is never null.
        this._config = config == null ? (IConditionConfig) new FilterOptions((bool?) null) : config;
    }
  }
}
