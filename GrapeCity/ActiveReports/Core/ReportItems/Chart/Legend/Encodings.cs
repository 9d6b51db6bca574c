/*
 * Defines the objects that describe how chart data fields map to legend and axis roles. Value,
 * single-field, range and x-axis encodings each wrap one or more IDataFieldDefinition instances;
 * their identifiers come from field names and their labels from field labels.
 * FilterableEncodingBase holds the null-exclusion flag, filter and sort shared by the filterable
 * kinds, and range encodings pair a lower field with an upper one. ChartEncodingsBase gathers the
 * color, shape, size, background color and lightness legend definitions, the text, tooltip and
 * extend field lists, and a filter. All of these are fixed at construction and returned unchanged
 * by its getters.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Aggregate encoding that groups several filterable value encodings with the data field
    /// definitions they draw on. Both lists are kept by reference as passed in.
    /// </summary>
    internal class ValueFieldsEncoding : EncodingBase, IAggregateEncoding, ILabeledEncoding, EncodingDefinition
    {
        public List<IFilterableEncoding> _valueEncodingDefinitions { get; private set; }

        public List<IDataFieldDefinition> _dataFieldDefinitions { get; private set; }

        /// <summary>
        /// The label is always empty and no format is given, so the sort order is the only caller
        /// value that reaches EncodingBase.
        /// </summary>
        public ValueFieldsEncoding(List<IFilterableEncoding> valueEncodingDefinitions, List<IDataFieldDefinition> dataFieldDefinitions, ISortOrder sortDefinition)
            : base(string.Empty, sortDefinition, null)
        {
            _valueEncodingDefinitions = valueEncodingDefinitions;
            _dataFieldDefinitions = dataFieldDefinitions;
        }

        /// <summary>
        /// The result does not depend on this instance. It is an integer read from EmbeddedArrays
        /// at index 0 and cast to the Aggregate enum, so every ValueFieldsEncoding returns the same
        /// value.
        /// </summary>
        public GrapeCity.DataVisualization.Options.Aggregate _getAggregate()
        {
            return (GrapeCity.DataVisualization.Options.Aggregate)EmbeddedArrays.GetInt(0);
        }
    }

    /// <summary>
    /// Value encoding for one data field, with an optional aggregate added to the filtering, null
    /// handling and sort from FilterableEncodingBase.
    /// </summary>
    internal class FieldEncoding : FilterableEncodingBase, IValueFieldEncoding, IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
    {
        public IDataFieldDefinition _fieldDefinition { get; private set; }

        /// <summary>
        /// Null means no aggregate was given; the nullable type keeps that case apart from every
        /// real Aggregate value.
        /// </summary>
        public GrapeCity.DataVisualization.Options.Aggregate? _aggregate { get; private set; }

        public FieldEncoding(IDataFieldDefinition fieldDefinition, GrapeCity.DataVisualization.Options.Aggregate? aggregate, bool excludeNulls, IFilterDefinition filterDefinition, ISortOrder sortDefinition)
            : base(excludeNulls, filterDefinition, sortDefinition)
        {
            _fieldDefinition = fieldDefinition;
            _aggregate = aggregate;
        }

        /// <summary>
        /// The identifier comes from the field name while _getLabel uses the field's label, so two
        /// encodings can share a display label and still be told apart by identifier.
        /// </summary>
        public override string _getIdentifier()
        {
            return _fieldDefinition._getFieldName();
        }

        public override string _getLabel()
        {
            return _fieldDefinition._label;
        }
    }

    /// <summary>
    /// Common state for encodings that can be filtered and sorted. Derived types decide how the
    /// identifier and label are built from their own fields.
    /// </summary>
    internal abstract class FilterableEncodingBase : IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
    {
        public bool _excludeNulls { get; private set; }

        public IFilterDefinition _filterDefinition { get; private set; }

        public ISortOrder _sortDefinition { get; private set; }

        public FilterableEncodingBase(bool excludeNulls, IFilterDefinition filterDefinition, ISortOrder sortDefinition)
        {
            _excludeNulls = excludeNulls;
            _filterDefinition = filterDefinition;
            _sortDefinition = sortDefinition;
        }

        public abstract string _getIdentifier();

        public abstract string _getLabel();
    }

    /// <summary>
    /// Encoding over a pair of fields that mark the lower and upper ends of a range, with one
    /// optional aggregate shared by both ends.
    /// </summary>
    internal abstract class RangeEncodingBase : FilterableEncodingBase, IRangeFieldEncoding, IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
    {
        public IDataFieldDefinition _lowerFieldDefinition { get; private set; }

        public IDataFieldDefinition _upperFieldDefinition { get; private set; }

        public GrapeCity.DataVisualization.Options.Aggregate? _aggregate { get; private set; }

        /// <summary>
        /// A range encoding never takes a sort order; null is always passed to the base.
        /// </summary>
        public RangeEncodingBase(IDataFieldDefinition lowerFieldDefinition, IDataFieldDefinition upperFieldDefinition, GrapeCity.DataVisualization.Options.Aggregate? aggregate, bool excludeNulls, IFilterDefinition filterDefinition)
            : base(excludeNulls, filterDefinition, null)
        {
            _lowerFieldDefinition = lowerFieldDefinition;
            _upperFieldDefinition = upperFieldDefinition;
            _aggregate = aggregate;
        }

        public override string _getIdentifier()
        {
            // Order matters: lower field name, then a looked-up resource string, then the upper
            // field name. For fields named Low and High the result is Low, the resource text, and
            // High, in that sequence.
            return _lowerFieldDefinition._getFieldName() + ResourceStrings.LookupString("", 62952) + _upperFieldDefinition._getFieldName();
        }

        public override string _getLabel()
        {
            // Joins the two labels with a resource string looked up under a different key from the
            // one the identifier uses, so label and identifier are built independently.
            return _lowerFieldDefinition._label + ResourceStrings.LookupString("", 60337) + _upperFieldDefinition._label;
        }
    }

    /// <summary>
    /// Adds no behavior. The constructor only narrows both ends to fields typed by IDataField2
    /// before handing them to RangeEncodingBase.
    /// </summary>
    internal class NumericRangeEncoding : RangeEncodingBase, IRangeFieldEncoding, IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
    {
        public NumericRangeEncoding(
            ITypedDataFieldDefinition<IDataField2> lowerFieldDefinition,
            ITypedDataFieldDefinition<IDataField2> upperFieldDefinition,
            GrapeCity.DataVisualization.Options.Aggregate? aggregate,
            bool excludeNulls,
            IFilterDefinition filterDefinition)
            : base(lowerFieldDefinition, upperFieldDefinition, aggregate, excludeNulls, filterDefinition)
        {
        }
    }

    /// <summary>
    /// Same shape as NumericRangeEncoding, but both ends must be fields typed by IDateDataField.
    /// </summary>
    internal class DateRangeEncoding : RangeEncodingBase, IRangeFieldEncoding, IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
    {
        public DateRangeEncoding(
            ITypedDataFieldDefinition<IDateDataField> lowerFieldDefinition,
            ITypedDataFieldDefinition<IDateDataField> upperFieldDefinition,
            GrapeCity.DataVisualization.Options.Aggregate? aggregate,
            bool excludeNulls,
            IFilterDefinition filterDefinition)
            : base(lowerFieldDefinition, upperFieldDefinition, aggregate, excludeNulls, filterDefinition)
        {
        }
    }

    /// <summary>
    /// Links an x-axis data field encoding with a data field, and both references are read back
    /// through the two getters. The identifier and label come from the second field.
    /// </summary>
    internal class XAxisEncoding : FilterableEncodingBase, IDataFieldEncoding, IXFieldEncoding, IFilterableEncoding, IIdentifiedEncoding, EncodingDefinition
    {
        private readonly IXDataFieldEncoding _xEncodingDefinition;

        /// <summary>
        /// Identifier and label are taken from this field, not from any field inside
        /// _xEncodingDefinition.
        /// </summary>
        private readonly IDataFieldDefinition _dataFieldDefinition;

        public XAxisEncoding(IXDataFieldEncoding xEncodingDefinition, IDataFieldDefinition dataFieldDefinition, bool excludeNulls, IFilterDefinition filterDefinition, ISortOrder sortDefinition)
            : base(excludeNulls, filterDefinition, sortDefinition)
        {
            _xEncodingDefinition = xEncodingDefinition;
            _dataFieldDefinition = dataFieldDefinition;
        }

        public IDataFieldDefinition _getDataFieldDefinition()
        {
            return _dataFieldDefinition;
        }

        public IXDataFieldEncoding _getXFieldEncodingDefinition()
        {
            return _xEncodingDefinition;
        }

        public override string _getIdentifier()
        {
            return _dataFieldDefinition._getFieldName();
        }

        public override string _getLabel()
        {
            return _dataFieldDefinition._label;
        }
    }

    /// <summary>
    /// Standalone x data field encoding that does not derive from FilterableEncodingBase, so it
    /// stores its own null-exclusion flag, filter and sort. Its identifier and label come from the
    /// wrapped field's name and label.
    /// </summary>
    internal class XDataFieldEncoding : IXDataFieldEncoding, IIdentifiedEncoding, EncodingDefinition
    {
        private readonly IDataFieldDefinition _dataFieldDefinition;

        public bool _excludeNulls { get; private set; }

        public IFilterDefinition _filterDefinition { get; private set; }

        public ISortOrder _sortDefinition { get; private set; }

        public XDataFieldEncoding(IDataFieldDefinition dataFieldDefinition, bool excludeNulls, IFilterDefinition filterDefinition, ISortOrder sortDefinition)
        {
            _excludeNulls = excludeNulls;
            _dataFieldDefinition = dataFieldDefinition;
            _sortDefinition = sortDefinition;
            _filterDefinition = filterDefinition;
        }

        public IDataFieldDefinition _getXDataFieldDefinition()
        {
            return _dataFieldDefinition;
        }

        public string _getIdentifier()
        {
            return _dataFieldDefinition._getFieldName();
        }

        public string _getLabel()
        {
            return _dataFieldDefinition._label;
        }
    }

    /// <summary>
    /// Holds the full set of encodings for one chart. The five type parameters let derived classes
    /// keep each legend channel as its own concrete type, while the getters hand them out as
    /// ILegendDefinition2.
    /// </summary>
    internal abstract class ChartEncodingsBase<TColor, TShape, TSize, TBackgroundColor, TLightness> : IEncodingCollection
        where TColor : ILegendDefinition2
        where TShape : ILegendDefinition2
        where TSize : ILegendDefinition2
        where TBackgroundColor : ILegendDefinition2
        where TLightness : ILegendDefinition2
    {
        /// <summary>
        /// Kept for derived classes; no getter here exposes it.
        /// </summary>
        protected readonly IPlotDefinition dataSource;

        protected readonly TColor colorEncoding;

        protected readonly TShape shapeEncoding;

        protected readonly TSize sizeEncoding;

        protected readonly TBackgroundColor backgroundColorEncoding;

        protected readonly TLightness lightnessEncoding;

        protected readonly IFilterDefinition filterEncoding;

        /// <summary>
        /// Stores every argument as given with no checks, so whatever the caller passes, null
        /// included, is exactly what the getters and list properties later return.
        /// </summary>
        public ChartEncodingsBase(
            IPlotDefinition dataSource,
            TColor colorEncoding,
            TShape shapeEncoding,
            TSize sizeEncoding,
            TBackgroundColor backgroundColorEncoding,
            TLightness lightnessEncoding,
            List<IAliasedFieldDefinition> textEncodingDefinitions,
            List<IAliasedFieldDefinition> tooltipEncodingDefinitions,
            List<IAliasedFieldDefinition> extendEncodingDefinitions,
            IFilterDefinition filterEncoding)
        {
            this.dataSource = dataSource;
            this.colorEncoding = colorEncoding;
            this.shapeEncoding = shapeEncoding;
            this.sizeEncoding = sizeEncoding;
            this.backgroundColorEncoding = backgroundColorEncoding;
            this.lightnessEncoding = lightnessEncoding;
            _textEncodingDefinitions = textEncodingDefinitions;
            _tooltipEncodingDefinitions = tooltipEncodingDefinitions;
            _extendEncodingDefinitions = extendEncodingDefinitions;
            this.filterEncoding = filterEncoding;
        }

        /// <summary>
        /// Each channel getter returns its stored value unchanged, converted to ILegendDefinition2
        /// through the type constraint.
        /// </summary>
        public ILegendDefinition2 _getColorEncodingDefinition()
        {
            return colorEncoding;
        }

        public ILegendDefinition2 _getShapeEncodingDefinition()
        {
            return shapeEncoding;
        }

        public ILegendDefinition2 _getSizeEncodingDefinition()
        {
            return sizeEncoding;
        }

        public ILegendDefinition2 _getBackgroundColorEncodingDefinition()
        {
            return backgroundColorEncoding;
        }

        public ILegendDefinition2 _getLightnessEncodingDefinition()
        {
            return lightnessEncoding;
        }

        public IFilterDefinition _getFilterEncodingDefinition()
        {
            return filterEncoding;
        }

        /// <summary>
        /// The text, tooltip and extend field lists are set only by the constructor and kept by
        /// reference, so changes the caller makes to those lists show up here.
        /// </summary>
        public List<IAliasedFieldDefinition> _textEncodingDefinitions { get; private set; }

        public List<IAliasedFieldDefinition> _tooltipEncodingDefinitions { get; private set; }

        public List<IAliasedFieldDefinition> _extendEncodingDefinitions { get; private set; }
    }
}
