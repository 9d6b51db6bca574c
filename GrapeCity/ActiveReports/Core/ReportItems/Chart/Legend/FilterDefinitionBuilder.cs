/*
 * Converts a user-supplied filter condition tree into an IFilterDefinition, checking each leaf
 * against the data schema and the registered filter functions. _buildFilterDefinition handles the
 * root and hands nested conditions to the recursive BuildCondition. Invalid or empty parts are
 * dropped rather than raising errors, and a root left with no valid conditions yields null.
 */
using System;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class FilterDefinitionBuilder
  {
    public static readonly FilterDefinitionBuilder _defaultFilterDefinitionBuilder = new FilterDefinitionBuilder();

    /// <summary>
    /// A root group becomes a NamedFilter with a null name and the group's operator, while a root
    /// leaf is wrapped in a NamedFilter whose operator is a looked-up string. Example: an AND group
    /// holding one valid leaf and an OR group whose only leaf names an unknown field yields
    /// NamedFilter(AND, [that one FilterCondition]).
    /// </summary>
    public IFilterDefinition _buildFilterDefinition(IFilterCondition condition, IDataSchema schema)
    {
        if (condition != null)
        {
          if (condition is IFilterGroup)
          {
            IFilterGroup group = condition as IFilterGroup;
            if (group.operate == null)
              return (IFilterDefinition) null;
            System.Collections.Generic.List<IFilterCondition> conditions = group.conditions;
            if (conditions == null || conditions.Count == 0)
              return (IFilterDefinition) null;
            System.Collections.Generic.List<IOperatorCondition> list = new System.Collections.Generic.List<IOperatorCondition>();
            foreach (IFilterCondition current in conditions)
            {
              IOperatorCondition userDefinedFilter = this.BuildCondition(current, schema);
              if (userDefinedFilter != null)
                ArrayExtensions.Append<IOperatorCondition>(list, new IOperatorCondition[1]
                {
                  userDefinedFilter
                });
            }
            // If every child was dropped, the root produces no filter at all.
            if (list.Count <= 0)
              return (IFilterDefinition) null;
            return (IFilterDefinition) new NamedFilter((string) null, group.operate, list);
          }
          if (condition is IFilterValue)
          {
            IOperatorCondition valueFilter = this.BuildCondition(condition as IFilterValue, schema);
            if (valueFilter != null)
              return (IFilterDefinition) new NamedFilter((string) null, ResourceStrings.LookupString("", 59237), new System.Collections.Generic.List<IOperatorCondition>() { valueFilter });
          }
        }
        return (IFilterDefinition) null;
    }

    /// <summary>
    /// Returns null for any condition that cannot be built, and callers skip nulls, so a bad leaf
    /// removes only itself. Nested groups become FilterGroup, and a group with a null operator or
    /// no surviving children returns null.
    /// </summary>
    private IOperatorCondition BuildCondition(IFilterCondition condition, IDataSchema schema)
    {
        if (condition != null)
        {
          if (condition is IFilterGroup)
          {
            IFilterGroup group = condition as IFilterGroup;
            if (group.operate != null)
            {
              System.Collections.Generic.List<IFilterCondition> conditions = group.conditions;
              if (conditions == null || conditions.Count == 0)
                return (IOperatorCondition) null;
              System.Collections.Generic.List<IOperatorCondition> list = new System.Collections.Generic.List<IOperatorCondition>();
              foreach (IFilterCondition current in conditions)
              {
                IOperatorCondition userFilter = this.BuildCondition(current, schema);
                if (userFilter != null)
                  ArrayExtensions.Append<IOperatorCondition>(list, new IOperatorCondition[1]
                  {
                    userFilter
                  });
              }
              if (list.Count > 0)
                return (IOperatorCondition) new FilterGroup(group.operate, list);
            }
          }
          else if (condition is IFilterValue)
          {
            IFilterValue filter = condition as IFilterValue;
            // A leaf needs a field name, an operator, a field the schema resolves and an operator
            // known to FilterFunctions; failing any of these checks drops it.
            if (filter.@field == null || filter.operate == null)
              return (IOperatorCondition) null;
            IDataField dataField = schema._getDataField(filter.@field);
            if (dataField == null)
              return (IOperatorCondition) null;
            if (FilterFunctions._getDefaultFilterFunctions()._getFilterFunction(filter.operate) == null)
              return (IOperatorCondition) null;
            return (IOperatorCondition) new FilterCondition(dataField, filter.operate, filter.value, (IConditionConfig) new FilterOptions(filter.ignoreCase));
          }
        }
        return (IOperatorCondition) null;
    }
  }
}
