/*
 * Declares the encoding-definition contracts that tie chart encodings such as color, shape, size,
 * text and tooltip to data fields, each with optional aggregation, filtering, grouping and
 * sorting. Most interfaces extend EncodingDefinition and add one capability, such as a filter, a
 * sort order, an alias or a list of field definitions, so a concrete encoding gains its features
 * by implementing several of them. IEncodingSet holds the per-channel legend definitions and field
 * lists as settable properties, while IEncodingCollection exposes the same channels through
 * getters and properties without setters. The plugin interfaces give access to the plugin
 * registry, the plugin object builder and the image provider.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using GrapeCity.DataVisualization.Options;

	internal interface IPluginHost : IPluginObjectProvider
	{
		PluginRegistry _pluginCollection { get; }
		IImageInfoProvider _imageProvider { get; }
	}

	internal interface IPluginObjectProvider
	{
		PluginObjectBuilder _pluginObjectBuilder { get; }
	}

	/// <summary>
	/// Field definitions can be compared with one another through equalsWith and report their field
	/// name through _getFieldName, on top of format, label and the underlying field.
	/// </summary>
	internal interface IDataFieldDefinition : IEqualityChecker<IDataFieldDefinition>, IFieldNamed
	{
		string _format { get; }
		string _label { get; }
		IDataField _getDataField();
	}
	/// <summary>
	/// The type parameter narrows the field to a specific IDataField subtype. _dataField returns
	/// that narrowed type, while the inherited _getDataField returns the plain IDataField.
	/// </summary>
	internal interface ITypedDataFieldDefinition<T0> : IDataFieldDefinition, IEqualityChecker<IDataFieldDefinition>, IFieldNamed where T0 : IDataField
	{
		T0 _dataField { get; }
	}
	internal interface IFieldNamed
	{
		string _getFieldName();
	}
	internal interface IAggregatedFieldDefinition : EncodingDefinition
	{
		/// <summary>
		/// This aggregate is non-nullable, unlike the nullable _aggregate on IValueFieldEncoding
		/// and IRangeFieldEncoding.
		/// </summary>
		Aggregate _aggregate { get; }
		IDataFieldDefinition _getFieldDefinition();
	}

	internal interface IMultiFieldDefinition : IFilteredDefinition, EncodingDefinition
	{
		System.Collections.Generic.List<IDataFieldDefinition> _dataFieldDefinitions { get; }
	}
	internal interface IFilteredDefinition : EncodingDefinition
	{
		bool _excludeNulls { get; }
		IFilterDefinition _filterDefinition { get; }
		ISortOrder _sortDefinition { get; }
		/// <summary>
		/// Carries two separate sort orders: _sortDefinition, and a second one tied to the data
		/// slice. A maintainer must set or read the right one, because they are different
		/// properties.
		/// </summary>
		ISortOrder _dataSliceSortDefinition { get; }
	}

	internal interface ISingleFieldFilterDefinition : IFilteredDefinition, EncodingDefinition
	{
		IDataFieldDefinition _dataFieldDefinition { get; }
	}

	internal interface IAliasedFieldDefinition : IAggregatedFieldDefinition, EncodingDefinition
	{
		string _getAlias();
	}


	internal interface IMultiFieldSortDefinition : ISortableDefinition, EncodingDefinition
	{
		System.Collections.Generic.List<IDataFieldDefinition> _dataFieldDefinitions { get; }
		ISortOrder _dataSliceSortDefinition { get; }
	}
	internal interface ISortableDefinition : EncodingDefinition
	{
		ISortOrder _sortDefinition { get; }
	}

	internal interface IGroupedFieldDefinition : ISortableDefinition, EncodingDefinition
	{
		Group _group { get; }
		IDataFieldDefinition _dataFieldDefinition { get; }
		bool _excludeNulls { get; }
	}

	internal interface IMultiFieldEncoding : EncodingDefinition
	{
		System.Collections.Generic.List<IDataFieldDefinition> _dataFieldDefinitions { get; }
	}

	
	internal interface IIdentifiedEncoding : EncodingDefinition
	{
		string _getIdentifier();
		string _getLabel();
	}
	/// <summary>
	/// Combines the legend-source, labeled and aggregated contracts. The bin field definition is
	/// typed to IOriginalFieldSteps rather than to a general data field.
	/// </summary>
	internal interface IBinFieldEncoding : DataLegendSource, ILabeledEncoding, EncodingDefinition, IAggregatedFieldDefinition
	{
		ITypedDataFieldDefinition<IOriginalFieldSteps> _getBinFieldDefinition();
	}
	/// <summary>
	/// Has the same shape as IBinFieldEncoding, except that its field definition is typed to
	/// IDataField2.
	/// </summary>
	internal interface INumberFieldEncoding : DataLegendSource, ILabeledEncoding, EncodingDefinition, IAggregatedFieldDefinition
	{
		ITypedDataFieldDefinition<IDataField2> _getNumberFieldDefinition();
	}
	internal interface ILabeledEncoding : EncodingDefinition
	{
		string _label { get; }
		string _format { get; }
		ISortOrder _sortDefinition { get; }
	}

	
	internal interface IAggregateEncoding : ILabeledEncoding, EncodingDefinition
	{
		System.Collections.Generic.List<IFilterableEncoding> _valueEncodingDefinitions { get; }
		System.Collections.Generic.List<IDataFieldDefinition> _dataFieldDefinitions { get; }
		Aggregate _getAggregate();
	}

	internal interface IValueFieldEncoding : IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
	{
		IDataFieldDefinition _fieldDefinition { get; }
		/// <summary>
		/// The nullable aggregate lets a value encoding state that no aggregation is chosen, which
		/// the non-nullable IAggregatedFieldDefinition cannot express.
		/// </summary>
		Aggregate? _aggregate { get; }
	}
	internal interface IFilterableEncoding : IIdentifiedEncoding, EncodingDefinition
	{
		bool _excludeNulls { get; }
		IFilterDefinition _filterDefinition { get; }
		ISortOrder _sortDefinition { get; }
	}
	internal interface IXFieldEncoding : IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
	{
		IXDataFieldEncoding _getXFieldEncodingDefinition();
	}

	internal interface IRangeFieldEncoding : IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
	{
		/// <summary>
		/// A range encoding takes its lower and upper values from two separate field definitions,
		/// and both share the one optional aggregate.
		/// </summary>
		IDataFieldDefinition _lowerFieldDefinition { get; }
		IDataFieldDefinition _upperFieldDefinition { get; }
		Aggregate? _aggregate { get; }
	}
	internal interface IDataFieldEncoding : IXFieldEncoding, IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
	{
		IDataFieldDefinition _getDataFieldDefinition();
	}
	internal interface IXDataFieldEncoding : IIdentifiedEncoding, EncodingDefinition
	{
		bool _excludeNulls { get; }
		IFilterDefinition _filterDefinition { get; }
		ISortOrder _sortDefinition { get; }
		IDataFieldDefinition _getXDataFieldDefinition();
	}

	/// <summary>
	/// Builds an encoding of type T2 from a chart option and an encoding set. The constraints keep
	/// every argument and result within the chart option, encoding set and EncodingDefinition
	/// hierarchies.
	/// </summary>
	internal delegate T2 EncodingFactory<T0, T1, T2>(T0 option, T1 encodingSet) where T0 : IChartOption where T1 : IEncodingSet where T2 : EncodingDefinition;
	
	internal interface IEncodingCollection
	{
		ILegendDefinition2 _getColorEncodingDefinition();
		ILegendDefinition2 _getShapeEncodingDefinition();
		ILegendDefinition2 _getSizeEncodingDefinition();
		ILegendDefinition2 _getBackgroundColorEncodingDefinition();
		ILegendDefinition2 _getLightnessEncodingDefinition();
		IFilterDefinition _getFilterEncodingDefinition();
		System.Collections.Generic.List<IAliasedFieldDefinition> _textEncodingDefinitions { get; }
		System.Collections.Generic.List<IAliasedFieldDefinition> _tooltipEncodingDefinitions { get; }
		System.Collections.Generic.List<IAliasedFieldDefinition> _extendEncodingDefinitions { get; }
	}
	/// <summary>
	/// Unlike IEncodingCollection, every channel here has a setter, so a factory or a caller can
	/// replace a channel's definition or an entire field list.
	/// </summary>
	internal interface IEncodingSet
	{
		IPlotDefinition _plotDefinition { get; }
		IDataSchema _dataSchema { get; }
		ILegendDefinition2 _colorEncodingDefinition { get; set; }
		ILegendDefinition2 _shapeEncodingDefinition { get; set; }
		ILegendDefinition2 _sizeEncodingDefinition { get; set; }
		ILegendDefinition2 _backgroundColorEncodingDefinition { get; set; }
		ILegendDefinition2 _lightnessEncodingDefinition { get; set; }
		System.Collections.Generic.List<IAliasedFieldDefinition> _textEncodingDefinitions { get; set; }
		System.Collections.Generic.List<IAliasedFieldDefinition> _tooltipEncodingDefinitions { get; set; }
		System.Collections.Generic.List<IAliasedFieldDefinition> _extendEncodingDefinitions { get; set; }
		IFilterDefinition _filterEncodingDefinition { get; set; }
	}

	/// <summary>
	/// Wraps an untyped IDataField, together with a format string and a label, into a definition
	/// typed to T0.
	/// </summary>
	internal delegate ITypedDataFieldDefinition<T0> DataFieldDefinitionFactory<T0>(IDataField dataField, string format, string label) where T0 : IDataField;

	/// <summary>
	/// Extends the ascending flag with the field and aggregate to sort by. Two sort orders are
	/// compared through equalsWith.
	/// </summary>
	internal interface IAggregatedSortDefinition : ISortOrder, IEqualityChecker<ISortOrder>
	{
		IDataField _dataField { get; }
		Aggregate _aggregate { get; }
	}
	internal interface ISortOrder : IEqualityChecker<ISortOrder>
	{
		bool _isAscending { get; }
	}

	internal interface IAxisModeProvider
	{
		AxisMode _getAxisMode();
	}

	/// <summary>
	/// T0 must be a plugin host, so the definition returned here always exposes the plugin registry
	/// and the object builder.
	/// </summary>
	internal interface IDefinitionProvider<T0> : IView, IInterfaceQueryable where T0 : IPluginHost
	{
		T0 _getDefinition();
	}

	internal interface ISwapAxesProvider
	{
		bool _getSwapAxes();
	}


	/// <summary>
	/// Because a scrollable target extends IDisposableResource, whoever holds one is expected to be
	/// able to call dispose on it.
	/// </summary>
	internal interface IScrollable : IDisposableResource
	{
		void _scrollTo(double x, double y);
	}
}
