/*
 * Declares the contracts for comparing and aggregating chart values, for describing filter
 * conditions as a tree of operator-bearing nodes, for walking generic trees with depth-aware
 * callbacks, for holding dimension values, and for building formulas from expression strings. Both
 * leaf conditions and condition groups derive from IOperatorCondition, so one group can hold
 * leaves and nested groups side by side. A formula builder turns a string into an evaluable
 * formula, which is then evaluated against an IView.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System.Collections.Generic;
	using GrapeCity.DataVisualization.Options;

	internal delegate bool ValueComparer(ChartValue x, ChartValue y);
	/// <summary>
	/// Takes the running accumulator and one value, and returns the next accumulator. Calls can
	/// therefore be chained to fold a sequence of chart values into one result.
	/// </summary>
	internal delegate T0 ValueSelector<T0>(T0 accumulator, ChartValue value);

	internal interface IAggregator
	{
		ChartValue _aggregate(List<object> values, IValueAccessor<ChartValue> accessor);
	}

	internal interface IFieldAggregator
	{
		/// <summary>
		/// Both the aggregate and the index are nullable, and index defaults to null, so callers
		/// can leave it out entirely.
		/// </summary>
		ChartValue _aggregate(IDataSlice slice, IDataField dataField, System.Nullable<Aggregate> aggregate, System.Nullable<int> index = null);
	}
	internal interface IConditionConfig
	{
		bool _ignoreCase { get; }
	}

	internal interface ICondition : IOperatorCondition
	{
		IDataField _dataField { get; }
		ChartValue _value { get; }
		IConditionConfig _config { get; }
	}


	internal interface IOperatorCondition
	{
		string _operator { get; }
	}

	internal interface IConditionGroup : IOperatorCondition
	{
		/// <summary>
		/// The list is typed as IOperatorCondition rather than ICondition. It can therefore hold
		/// leaf conditions and nested IConditionGroup instances together, which lets filters nest
		/// to any depth.
		/// </summary>
		System.Collections.Generic.List<IOperatorCondition> _conditions { get; }
	}

	/// <summary>
	/// A filter definition is a named condition group. Its own _operator applies to the top-level
	/// list of conditions.
	/// </summary>
	internal interface IFilterDefinition : IConditionGroup, IOperatorCondition
	{
		string Name { get; }

	}

	internal interface IKeyed<T0>
	{
		T0 Key { get; }
	}

	internal interface ISortValueProvider
	{
		ChartValue _getSortValue();
	}

	internal interface ITreeNode<T0>
	{
		List<T0> _getChildren();
		T0 _getParent();
	}

	/// <summary>
	/// Receives the accumulator, the current node and that node's depth, and returns the new
	/// accumulator. The constraint requires the node type to implement ITreeNode of itself, so
	/// children and parent have the same type as the node.
	/// </summary>
	internal delegate T0 TreeNodeSelector<T0, T1>(T0 accumulator, T1 node, int depth) where T1 : ITreeNode<T1>;
	internal delegate bool TreeNodePredicate<T0>(T0 node, int depth) where T0 : ITreeNode<T0>;
	internal delegate void TreeNodeAction<T0>(T0 node, int depth) where T0 : ITreeNode<T0>;

	internal interface IDimension
	{
		string Name { get; }
		IEncodingDefinitionProvider _getDefinition();
		List<IDimensionValue> _dimensionValues();
		void _addValue(IDimensionValue value);
		bool _removeValue(IDimensionValue value);
	}

	internal interface IEncodingDefinitionProvider
	{
		EncodingDefinition _getEncodingDefinition();
		IPlotDefinition _getPlotDefinition();
		IDataFieldDefinition[] _getDataFieldDefinitions();
		ValueScaleType _getDefaultScaleType();
	}
	internal interface IDimensionValue
	{
		ChartValue rawValue { get; }
		List<ChartValue> Keys { get; }
		ChartValue _getTokenValue(string token, Aggregate aggregate);
		/// <summary>
		/// Returns a nullable double, so a dimension value can report that it has no numeric value.
		/// _updatevalue accepts null for the same reason.
		/// </summary>
		System.Nullable<double> _value();
		void _updatevalue(System.Nullable<double> value);
	}

	internal interface IFormulaIdentifier : IFormulaExpression
	{
		string _identifier { get; }
	}
	internal interface IFormulaIdentifierBuilder
	{
		IFormulaIdentifier build(string expression);
	}
	internal interface IFormulaExpression
	{
		string _expression { get; }
	}

	internal interface IEvaluableFormula : IFormulaExpression
	{
		object _evaluate(IView view);
	}
	internal interface IFormulaBuilder
	{
		IEvaluableFormula build(string expression);
	}
}
