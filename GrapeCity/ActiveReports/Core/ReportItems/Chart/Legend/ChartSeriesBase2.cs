/*
 * Holds a series' field-encoding settings, builds sort orders and typed field bindings from text
 * expressions, and supplies base types for scrolling containers and chart views. The factory
 * splits an expression on separator strings from ResourceStrings, looks the field name up in an
 * IDataSchema, and hands the field to a type-checking delegate that returns null when the field's
 * kind does not fit. Sort definitions compare by direction and, for the aggregated kind, also by
 * aggregate and field. Chart elements render in passes by z-level: an element draws its content
 * group only when its level matches the context's current level, and otherwise draws only its
 * overlay.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Base for a series that stores which legend, text, tooltip, extend and filter definitions
    /// apply to one plot; all of these except the plot and schema can be replaced at any time
    /// through public setters.
    /// </summary>
    internal abstract class ChartSeriesBase2 : IEncodingSet
    {
        private IPlotDefinition plotDefinition;

        private IDataSchema dataSchema;

        private ILegendDefinition2 colorEncodingDefinition;

        private ILegendDefinition2 shapeEncodingDefinition;

        private ILegendDefinition2 sizeEncodingDefinition;

        private ILegendDefinition2 backgroundColorEncodingDefinition;

        private ILegendDefinition2 lightnessEncodingDefinition;

        private List<IAliasedFieldDefinition> textEncodingDefinitions;

        private List<IAliasedFieldDefinition> tooltipEncodingDefinitions;

        private List<IAliasedFieldDefinition> extendEncodingDefinitions;

        private IFilterDefinition filterEncodingDefinition;

        /// <summary>
        /// Only the three list encodings start as empty lists; the legend and filter encodings
        /// start null until a caller assigns them, so readers must handle null there.
        /// </summary>
        public ChartSeriesBase2(IPlotDefinition definition)
        {
            _textEncodingDefinitions = new List<IAliasedFieldDefinition>();
            _plotDefinition = definition;
            // The schema is read from the definition once here, so a schema the definition reports
            // later is not picked up by this series.
            _dataSchema = definition._dataSchema;
            _tooltipEncodingDefinitions = new List<IAliasedFieldDefinition>();
            _extendEncodingDefinitions = new List<IAliasedFieldDefinition>();
        }

        /// <summary>
        /// Set only in the constructor; the private setter keeps the plot fixed for the life of the
        /// series.
        /// </summary>
        public IPlotDefinition _plotDefinition
        {
            private set
            {
                plotDefinition = value;
            }

            get
            {
                return plotDefinition;
            }
        }

        public IDataSchema _dataSchema
        {
            private set
            {
                dataSchema = value;
            }

            get
            {
                return dataSchema;
            }
        }

        public ILegendDefinition2 _colorEncodingDefinition
        {
            set
            {
                colorEncodingDefinition = value;
            }

            get
            {
                return colorEncodingDefinition;
            }
        }

        public ILegendDefinition2 _shapeEncodingDefinition
        {
            set
            {
                shapeEncodingDefinition = value;
            }

            get
            {
                return shapeEncodingDefinition;
            }
        }

        public ILegendDefinition2 _sizeEncodingDefinition
        {
            set
            {
                sizeEncodingDefinition = value;
            }

            get
            {
                return sizeEncodingDefinition;
            }
        }

        public ILegendDefinition2 _backgroundColorEncodingDefinition
        {
            set
            {
                backgroundColorEncodingDefinition = value;
            }

            get
            {
                return backgroundColorEncodingDefinition;
            }
        }

        public ILegendDefinition2 _lightnessEncodingDefinition
        {
            set
            {
                lightnessEncodingDefinition = value;
            }

            get
            {
                return lightnessEncodingDefinition;
            }
        }

        /// <summary>
        /// The setter accepts any list including null, which replaces the empty list made in the
        /// constructor.
        /// </summary>
        public List<IAliasedFieldDefinition> _textEncodingDefinitions
        {
            set
            {
                textEncodingDefinitions = value;
            }

            get
            {
                return textEncodingDefinitions;
            }
        }

        public List<IAliasedFieldDefinition> _tooltipEncodingDefinitions
        {
            set
            {
                tooltipEncodingDefinitions = value;
            }

            get
            {
                return tooltipEncodingDefinitions;
            }
        }

        public List<IAliasedFieldDefinition> _extendEncodingDefinitions
        {
            set
            {
                extendEncodingDefinitions = value;
            }

            get
            {
                return extendEncodingDefinitions;
            }
        }

        public IFilterDefinition _filterEncodingDefinition
        {
            set
            {
                filterEncodingDefinition = value;
            }

            get
            {
                return filterEncodingDefinition;
            }
        }
    }

    /// <summary>
    /// Turns string expressions into sort orders and data-field bindings resolved against a schema;
    /// every method is static and returns null (or an empty list) instead of throwing when input
    /// cannot be resolved.
    /// </summary>
    internal class DataFieldDefinitionFactory
    {
        /// <summary>
        /// Returns null for a null option, for an order equal to the value from
        /// EmbeddedArrays.GetInt(2), or when no field name can be found or resolved. With neither
        /// field nor aggregate set it returns a plain direction-only sort; otherwise it builds an
        /// aggregated sort, taking the option's field and aggregate first and the defaults second.
        /// </summary>
        public static ISortOrder _buildSortDefinition(SortOption option, IDataSchema schema, string defaultField = null, Aggregate? defaultAggregate = null)
        {
            if ((!(option != null)) || ((int)option.order == EmbeddedArrays.GetInt(2)))
            {
                return null;
            }

            if (option.field == null && (!option.aggregate.HasValue))
            {
                // The sort is ascending exactly when the order's integer value is zero; every
                // other accepted value gives descending.
                return new SortDefinition((int)option.order == 0);
            }

            string fieldName = option.field != null ? option.field : defaultField;
            if ((!(fieldName != null)))
            {
                return null;
            }

            IDataField dataField = schema._getDataField(fieldName);
            if ((!(dataField != null)))
            {
                return null;
            }

            // When both the option's aggregate and the default are null, the default value of
            // Aggregate is passed as the fallback.
            Aggregate aggregate = EnumHelper._toNonNullEnum<Aggregate>(option.aggregate != null ? option.aggregate : defaultAggregate, default(Aggregate));
            return new AggregateSortDefinition(dataField, (int)option.order == 0, aggregate);
        }

        /// <summary>
        /// Splits the expression into one entry per hierarchy level and pairs each with the name at
        /// the same position in the split names string; a level with no name at its position gets a
        /// null name.
        /// </summary>
        public static List<IDataFieldDefinition> _buildHierarchicalDataFieldDefinitions(string expression, string names, IDataSchema schema, bool reverse)
        {
            List<IDataFieldDefinition> definitions = new List<IDataFieldDefinition>();
            if (expression == null)
            {
                return definitions;
            }

            List<string> expressions = _decodeExpressionsFromHierarchicalFieldExpression(expression);
            List<string> nameList = names != null ? StringUtil.split(names, ResourceStrings.LookupString("", 61108)) : new List<string>();
            int count = expressions.Count;
            for (int index = 0; index < count; index = index + 1)
            {
                // Names are matched by position in the original expression, so a level that fails
                // to resolve is dropped without shifting the names of the levels after it.
                IDataFieldDefinition definition = _buildDataFieldDefinition(ArrayExtensions.Get<string>(expressions, index), schema, index < nameList.Count ? ArrayExtensions.Get<string>(nameList, index) : null);
                if (definition != null)
                {
                    ArrayExtensions.Append<IDataFieldDefinition>(definitions, new IDataFieldDefinition[] { definition });
                }
            }

            // Reversal happens after unresolved levels are dropped, so it reverses only the
            // definitions that were built.
            if (reverse)
            {
                ArrayExtensions.reverse<IDataFieldDefinition>(definitions);
            }

            return definitions;
        }

        /// <summary>
        /// Accepts any of the listed field kinds and returns null for others; the checks run in
        /// order, so a field that is both IOriginalFieldSteps and another kind is always bound as
        /// IOriginalFieldSteps.
        /// </summary>
        public static IDataFieldDefinition _buildDataFieldDefinition(string expression, IDataSchema schema, string name)
        {
            return BuildFieldDefinition<IDataField>(expression, schema, name, delegate (IDataField field, string format, string displayName)
            {
                if (field is IOriginalFieldSteps)
                {
                    // When no display name is given, this kind falls back to the name of the field
                    // returned by originalField(); the other kinds below pass a null display name
                    // through unchanged.
                    return new BoundDataField<IDataField>((IOriginalFieldSteps)field, format, displayName != null ? displayName : ((IOriginalFieldSteps)field).originalField()._name);
                }

                if (field is BoolField)
                {
                    return new BoundDataField<IDataField>((BoolField)field, format, displayName);
                }

                if (field is IDateDataField)
                {
                    return new BoundDataField<IDataField>((IDateDataField)field, format, displayName);
                }

                if (field is IDataField2)
                {
                    return new BoundDataField<IDataField>((IDataField2)field, format, displayName);
                }

                if (field is BooleanDataField)
                {
                    return new BoundDataField<IDataField>((BooleanDataField)field, format, displayName);
                }

                if (field is CalculatedDataField)
                {
                    return new BoundDataField<IDataField>((CalculatedDataField)field, format, displayName);
                }

                return null;
            });
        }

        /// <summary>
        /// Binds only fields that implement IOriginalFieldSteps, using the same display-name
        /// fallback as the general builder; any other field gives null.
        /// </summary>
        public static ITypedDataFieldDefinition<IOriginalFieldSteps> _buildBinDataFieldDefinition(string expression, IDataSchema schema, string name)
        {
            return BuildFieldDefinition<IOriginalFieldSteps>(expression, schema, name, delegate (IDataField field, string format, string displayName)
            {
                if (field is IOriginalFieldSteps)
                {
                    return new BoundDataField<IOriginalFieldSteps>((IOriginalFieldSteps)field, format, displayName != null ? displayName : ((IOriginalFieldSteps)field).originalField()._name);
                }

                return null;
            });
        }

        /// <summary>
        /// Binds only IDateDataField fields; any other field gives null even when it exists in the
        /// schema.
        /// </summary>
        public static ITypedDataFieldDefinition<IDateDataField> _buildDateDataFieldDefinition(string expression, IDataSchema schema, string name)
        {
            return BuildFieldDefinition<IDateDataField>(expression, schema, name, delegate (IDataField field, string format, string displayName)
            {
                if (field is IDateDataField)
                {
                    return new BoundDataField<IDateDataField>((IDateDataField)field, format, displayName);
                }

                return null;
            });
        }

        /// <summary>
        /// Binds only IDataField2 fields; any other field gives null even when it exists in the
        /// schema.
        /// </summary>
        public static ITypedDataFieldDefinition<IDataField2> _buildNumberDataFieldDefinition(string expression, IDataSchema schema, string name)
        {
            return BuildFieldDefinition<IDataField2>(expression, schema, name, delegate (IDataField field, string format, string displayName)
            {
                if (field is IDataField2)
                {
                    return new BoundDataField<IDataField2>((IDataField2)field, format, displayName);
                }

                return null;
            });
        }

        /// <summary>
        /// Each of these decoders differs only in the resource separator passed to
        /// PathTemplates._split, so the separator chosen decides which expression format the result
        /// matches.
        /// </summary>
        public static List<string> _decodeExpressionsFromHierarchicalFieldExpression(string expression)
        {
            return PathTemplates._split(expression, ResourceStrings.LookupString("", 62784));
        }

        public static List<string> _decodeFieldNameWithFromatExpressionFromFieldListExpression(string expression)
        {
            return PathTemplates._split(expression, ResourceStrings.LookupString("", 61174));
        }

        public static List<string> _decodeFieldNameWithFromatExpressionFromParallelFieldExpression(string expression)
        {
            return PathTemplates._split(expression, ResourceStrings.LookupString("", 59369));
        }

        public static List<string> _decodeFieldNameAndFromatExpressionFromFieldNameWithFromatExpression(string expression)
        {
            return PathTemplates._split(expression, ResourceStrings.LookupString("", 60674));
        }

        /// <summary>
        /// The first part of the split expression is always the field name and any later parts form
        /// the format. The count is checked against values from EmbeddedArrays: one case passes no
        /// format, another passes the second part alone, and any other count rejoins every part
        /// after the first with a further resource separator. A null or empty expression, a count
        /// below the minimum, or an unknown field all return null before the factory runs.
        /// </summary>
        private static ITypedDataFieldDefinition<T> BuildFieldDefinition<T>(string expression, IDataSchema schema, string name, DataFieldFactory<T> factory) where T : IDataField
        {
            if (!HashHelper._isNullOrEmptyString(expression))
            {
                List<string> parts = _decodeFieldNameAndFromatExpressionFromFieldNameWithFromatExpression(expression);
                double count = parts.Count;
                if (!(count >= EmbeddedArrays.GetDouble(1)))
                {
                    return null;
                }

                // The field is resolved before the count cases are checked, so an unknown name
                // returns null whatever format follows it.
                IDataField dataField = ResolveDataField(schema, ArrayExtensions.Get<string>(parts, 0));
                if (dataField == null)
                {
                    return null;
                }

                if (count == EmbeddedArrays.GetDouble(1))
                {
                    return factory(dataField, null, name);
                }

                if (count == EmbeddedArrays.GetDouble(24))
                {
                    return factory(dataField, ArrayExtensions.Get<string>(parts, 1), name);
                }

                return factory(dataField, ArrayExtensions.Join<string>(ArrayExtensions.slice<string>(parts, 1), ResourceStrings.LookupString("", 58014)), name);
            }

            return null;
        }

        /// <summary>
        /// Whitespace is trimmed before normalizing, so padding around the field name in an
        /// expression does not stop the schema lookup.
        /// </summary>
        private static IDataField ResolveDataField(IDataSchema schema, string fieldName)
        {
            string normalizedName = PathTemplates._normalize(PathTemplates.TrimWhitespace(fieldName));
            return schema._getDataField(normalizedName);
        }
    }

    /// <summary>
    /// A sort order that also carries the field and aggregate to sort by; direction is held by the
    /// base class.
    /// </summary>
    internal class AggregateSortDefinition : SortDefinition, IAggregatedSortDefinition, ISortOrder, IEqualityChecker<ISortOrder>
    {
        private IDataField dataField;

        private Aggregate aggregate;

        public AggregateSortDefinition(IDataField field, bool isAscending, Aggregate aggregateKind)
            : base(isAscending)
        {
            _dataField = field;
            _aggregate = aggregateKind;
        }

        public IDataField _dataField
        {
            private set
            {
                dataField = value;
            }

            get
            {
                return dataField;
            }
        }

        public Aggregate _aggregate
        {
            private set
            {
                aggregate = value;
            }

            get
            {
                return aggregate;
            }
        }

        /// <summary>
        /// Equal only when the base check passes (non-null and same direction, or the same
        /// instance), the other order is also aggregated, and both the aggregate and the field
        /// match. A plain direction-only order never equals this one.
        /// </summary>
        public override bool equalsWith(ISortOrder other)
        {
            if (!base.equalsWith(other))
            {
                return false;
            }

            if (other is IAggregatedSortDefinition)
            {
                IAggregatedSortDefinition sortDefinition = other as IAggregatedSortDefinition;
                if (_aggregate != sortDefinition._aggregate)
                {
                    return false;
                }

                // Field equality goes through the field's own equalsWith, so fields are compared
                // as that method defines rather than by reference.
                return _dataField.equalsWith(sortDefinition._dataField);
            }

            return false;
        }
    }

    /// <summary>
    /// Direction-only sort order; comparing two of these looks at the ascending flag alone.
    /// </summary>
    internal class SortDefinition : ISortOrder, IEqualityChecker<ISortOrder>
    {
        private bool isAscending;

        public SortDefinition(bool ascending)
        {
            _isAscending = ascending;
        }

        /// <summary>
        /// Null is never equal, the same instance is always equal, and any other ISortOrder,
        /// including an aggregated one, counts as equal when its direction matches.
        /// </summary>
        public virtual bool equalsWith(ISortOrder other)
        {
            if (other == null)
            {
                return false;
            }

            if (this == other)
            {
                return true;
            }

            return _isAscending == other._isAscending;
        }

        public bool _isAscending
        {
            private set
            {
                isAscending = value;
            }

            get
            {
                return isAscending;
            }
        }
    }

    /// <summary>
    /// Base for an item that owns one scroll container created from the given scroll directions and
    /// released through dispose.
    /// </summary>
    internal abstract class ScrollableContainerBase<T> : IScrollable, IDisposableResource
    {
        private ScrollContainer container;

        protected readonly T source;

        protected abstract ScrollContainer CreateContainer(bool horizontal, bool vertical);

        public abstract void _scrollTo(double x, double y);

        /// <summary>
        /// The owner is stored before CreateContainer runs, because the abstract method is called
        /// from this base constructor before any derived constructor body, so an override can rely
        /// only on its arguments and on source.
        /// </summary>
        public ScrollableContainerBase(T owner, bool horizontal, bool vertical)
        {
            source = owner;
            container = CreateContainer(horizontal, vertical);
        }

        /// <summary>
        /// Clearing the field after disposing makes repeated calls do nothing.
        /// </summary>
        public void dispose()
        {
            if (container != null)
            {
                container.dispose();
                container = null;
            }
        }
    }

    internal class ScrollableContainerFactory
    {
        public static ScrollContainer _buildScrollableContainer(IScrollable scrollable, IView view, IRectangle viewport, IRectangle content, ISize size, bool horizontal, bool vertical)
        {
            return null;
        }

        public static ScrollContainer _buildScrollableContainerWithOffsetScrollbars(IScrollable scrollable, IView view, IRectangle viewport, IRectangle content, ISize size, bool horizontal, bool vertical, double horizontalOffset, double verticalOffset)
        {
            return null;
        }
    }

    /// <summary>
    /// Base chart view owned by a parent view. It starts visible, untransformed and at z-level and
    /// z-index zero, and subclasses supply content, overlay, group name and clipping through the
    /// virtual hooks.
    /// </summary>
    internal abstract class ChartElementBase2<T> : IView, IInterfaceQueryable, IOwnedView<T> where T : IView
    {
        private T owner;

        private ITransformMatrix transform;

        private bool visible;

        private int zLevel;

        private int zIndex;

        public ChartElementBase2(T ownerView)
        {
            _transform = null;
            _owner = ownerView;
            _visible = true;
            _zLevel = 0;
            _zIndex = 0;
        }

        /// <summary>
        /// The default gives a null group name and the clipping hook below a null region; both are
        /// passed straight to drawGroup in _render.
        /// </summary>
        protected virtual string GetGroupName()
        {
            return null;
        }

        protected virtual IRegion _getClipping()
        {
            return null;
        }

        protected virtual void RenderContent(IChartRenderer renderer, IRenderContext context)
        {
        }

        protected virtual void RenderOverlay(IChartRenderer renderer, IRenderContext context)
        {
        }

        public T _owner
        {
            private set
            {
                owner = value;
            }

            get
            {
                return owner;
            }
        }

        public ITransformMatrix _transform
        {
            set
            {
                transform = value;
            }

            get
            {
                return transform;
            }
        }

        public bool _visible
        {
            set
            {
                visible = value;
            }

            get
            {
                return visible;
            }
        }

        public int _zLevel
        {
            set
            {
                zLevel = value;
            }

            get
            {
                return zLevel;
            }
        }

        public int _zIndex
        {
            set
            {
                zIndex = value;
            }

            get
            {
                return zIndex;
            }
        }

        public IView _getOwnerView()
        {
            return _owner;
        }

        public virtual bool _isVisible()
        {
            return _visible;
        }

        /// <summary>
        /// An invisible element returns before touching the context, so it adds no z-level and
        /// draws nothing.
        /// </summary>
        public virtual void _render(IChartRenderer renderer, IRenderContext context)
        {
            if (!_isVisible())
            {
                return;
            }

            // Each positive level is added to the context's list at most once, no matter how many
            // elements use it; level zero is never added.
            if (_zLevel > 0 && ArrayExtensions.indexOf<int>(context._zLevels, _zLevel) == -1)
            {
                ArrayExtensions.Append<int>(context._zLevels, new int[] { _zLevel });
            }

            // When this element's level is not the one being drawn, only the overlay is rendered,
            // outside any group and without the transform or clipping.
            if (_zLevel != context._currentZLevel)
            {
                RenderOverlay(renderer, context);
                return;
            }

            // Content is drawn with the renderer passed to the group action, inside the group's
            // clipping and transform, and the overlay follows in the same action.
            renderer.drawGroup(GetGroupName(), _getClipping(), _transform, new ChartViewAction(delegate (IChartRenderer groupRenderer)
            {
                RenderContent(groupRenderer, context);
                RenderOverlay(renderer, context);
            }));
        }

        /// <summary>
        /// The default answers every interface name with null; subclasses override this to expose
        /// extra interfaces.
        /// </summary>
        public virtual IInterfaceQueryable queryInterface(string name)
        {
            return null;
        }
    }
}
