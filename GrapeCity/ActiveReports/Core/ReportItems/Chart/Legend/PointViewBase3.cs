/*
 * Wraps one node of hierarchical chart data as a point view that owns a tree of child views, built
 * recursively from the data's children when the view is constructed. Each view keeps its parent
 * view, which is absent at the root, and from the parent, the root and same-depth views it derives
 * its share of the total as detail, level and plot percentages. Those percentages, together with
 * field, value and aggregate details from the plot's encoding definitions, feed the label and
 * tooltip templates through getTokenValue, which sends each token category to its own lookup
 * method. Traversal and selection checks walk the same child tree depth-first.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract partial class PointViewBase3<TPlotView, TParentView> : PointViewBase2<TPlotView, IHierarchicalPointData, IPointStyleBuilder>, IView, IInterfaceQueryable, IHierarchicalPointView, IPointView2, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, ISelectableView, IPointModel2, IPointModel, IEvaluationContext, ITokenValueProvider, IIdentifierResolver, ITemplateFormatter where TPlotView : IHierarchicalDataView where TParentView : IHierarchicalPointView
	{
		/// <summary>
		/// Cache for the summary value, filled on the first call to _getDataSummaryValue; nothing
		/// in this class clears it, so later changes to the model's summary are not seen.
		/// </summary>
		private double? summaryValue;

		private bool? filteredState;

		/// <summary>
		/// Null only for the root view; parent and the three percentage methods branch on this.
		/// </summary>
		protected readonly TParentView parentPoint;

		/// <summary>
		/// Backing store for _children; set once in the constructor through the private setter.
		/// </summary>
		private List<IHierarchicalPointView> childViews;

		protected abstract IHierarchicalPointView CreateChildView(IHierarchicalPointData data);

		/// <summary>
		/// The child views are built here, during base construction, so the derived CreateChildView
		/// override runs before any derived constructor body has run.
		/// </summary>
		public PointViewBase3(TPlotView owner, TParentView parentView, IHierarchicalPointData data)
			: base(owner, data)
		{
			parentPoint = parentView;
			_children = CreateChildViews(data);
		}

		/// <summary>
		/// The flag passed to the resolver comes from EmbeddedArrays.GetInt(0) compared with zero,
		/// not from any per-point setting.
		/// </summary>
		protected override IPointStyleBuilder CreateColorBuilder()
		{
			return new SeriesColorResolver<PointViewBase3<TPlotView, TParentView>>(EmbeddedArrays.GetInt(0) != 0);
		}

		/// <summary>
		/// The id suffix joins the detail field names down to this depth and the node's path, puts
		/// a fixed prefix in front and hashes the result, so two nodes with the same path under
		/// different field sets get different ids.
		/// </summary>
		protected override string CreateIdSuffix()
		{
			string idText = GetDetailFieldNames() + ResourceStrings.LookupString("", 60367) + ArrayExtensions.Join(model._path(), ResourceStrings.LookupString("", 59554));
			return HashHelper._hashCode(ResourceStrings.LookupString("", 60357) + idText);
		}

		/// <summary>
		/// Builds one view per data child, keeping the data's order; children for which
		/// CreateChildView returns null are dropped, so a leaf or a fully skipped node ends up with
		/// an empty list, never a null one.
		/// </summary>
		private List<IHierarchicalPointView> CreateChildViews(IHierarchicalPointData data)
		{
			List<IHierarchicalPointView> list = new List<IHierarchicalPointView>();
			foreach (IHierarchicalPointData child in data._getChildren())
			{
				IHierarchicalPointView childView = CreateChildView(child);
				if (childView != null)
				{
					ArrayExtensions.Append(list, childView);
				}
			}
			return list;
		}

		/// <summary>
		/// Slices the detail field definitions from the GetInt(0) index up to this node's depth and
		/// joins their field names; with no detail encoding definition it returns an empty string.
		/// </summary>
		private string GetDetailFieldNames()
		{
			IMultiFieldSortDefinition hierarchicalFieldsDetailEncodingDefinition = _owner._getHierarchicalPlotDefinition()._getGenericEncodingsDefinition()._getHierarchicalFieldsDetailEncodingDefinition();
			if (hierarchicalFieldsDetailEncodingDefinition != null)
			{
				return ArrayExtensions.Join(ArrayExtensions.Map(ArrayExtensions.slice(hierarchicalFieldsDetailEncodingDefinition._dataFieldDefinitions, EmbeddedArrays.GetInt(0), model._depth()), (IDataFieldDefinition item) => item._getFieldName()), ResourceStrings.LookupString("", 62688));
			}
			return "";
		}

		/// <summary>
		/// A missing model value is replaced by the GetDouble(0) fallback, so the percentage sums
		/// below never see a null.
		/// </summary>
		public double _getDataValue()
		{
			return HashHelper._toNonNullNumber(model._value(), EmbeddedArrays.GetDouble(0));
		}

		/// <summary>
		/// The null check on the cache keeps the model's summary from being re-read on every call.
		/// </summary>
		public double _getDataSummaryValue()
		{
			if (!summaryValue.HasValue)
			{
				summaryValue = HashHelper._toNonNullNumber(model._getSummaryValue(), EmbeddedArrays.GetDouble(0));
			}
			return summaryValue.Value;
		}

		/// <summary>
		/// A point excluded by the filter gets a fixed result from EmbeddedArrays.GetInt(1) without
		/// the base check; every other point defers to the base implementation.
		/// </summary>
		public override bool _isFiltered()
		{
			if (_isExcludedByFilter())
			{
				return EmbeddedArrays.GetInt(1) != 0;
			}
			return base._isFiltered();
		}

		/// <summary>
		/// Labels chain the encoding token resolver with a DefaultFormatResolver built from the
		/// text option's format, so label values pick up that format; the tooltip context below
		/// passes this view as the formatter instead.
		/// </summary>
		protected override IEvaluationContext CreateLabelEvaluationContext(List<IAliasedFieldDefinition> fields)
		{
			EncodingTokenResolver target = new EncodingTokenResolver(this, fields, _owner._stringFormatting(), this);
			DefaultFormatResolver innerFormatter = new DefaultFormatResolver(_getTextOption().format, this);
			return new ChainedValueResolver(target, this, innerFormatter);
		}

		protected override IEvaluationContext CreateTooltipEvaluationContext(List<IAliasedFieldDefinition> fields)
		{
			EncodingTokenResolver target = new EncodingTokenResolver(this, fields, _owner._stringFormatting(), this);
			return new ChainedValueResolver(target, this, this);
		}

		/// <summary>
		/// Collects every detail field name into list2 for BuildTemplateValues. For an index the
		/// loop visits that is below the depth, list is replaced, not appended to, so only the
		/// entry for the last such index is kept ahead of the template values.
		/// </summary>
		protected override string BuildLabelTemplateText(List<IAliasedFieldDefinition> fields)
		{
			List<string> list = new List<string>();
			List<string> list2 = new List<string>();
			IMultiFieldSortDefinition hierarchicalFieldsDetailEncodingDefinition = _owner._getHierarchicalPlotDefinition()._getGenericEncodingsDefinition()._getHierarchicalFieldsDetailEncodingDefinition();
			if (hierarchicalFieldsDetailEncodingDefinition != null && hierarchicalFieldsDetailEncodingDefinition._dataFieldDefinitions != null && hierarchicalFieldsDetailEncodingDefinition._dataFieldDefinitions.Count > EmbeddedArrays.GetInt(0))
			{
				double num = _depth();
				List<IDataFieldDefinition> dataFieldDefinitions = hierarchicalFieldsDetailEncodingDefinition._dataFieldDefinitions;
				for (int i = EmbeddedArrays.GetInt(0); i < dataFieldDefinitions.Count; i += EmbeddedArrays.GetInt(1))
				{
					IDataFieldDefinition fieldDefinition = ArrayExtensions.Get(dataFieldDefinitions, i);
					string str = ResourceStrings.LookupString("", 61005) + i + ResourceStrings.LookupString("", 63523);
					if ((double)i < num)
					{
						list = new List<string> { ResourceStrings.LookupString("", 57627) + str + ResourceStrings.LookupString("", 62564) };
					}
					ArrayExtensions.Append(list2, fieldDefinition._getFieldName());
				}
			}
			// The label passes the GetInt(0)-based flag here and the tooltip passes the
			// GetInt(1)-based one; that is the only difference in how the two call
			// BuildTemplateValues.
			List<string> collection = BuildTemplateValues(fields, list2, EmbeddedArrays.GetInt(0) != 0);
			list = ArrayExtensions.concat<string>(list, collection);
			return ArrayExtensions.Join(list, ResourceStrings.LookupString("", 63428));
		}

		/// <summary>
		/// Unlike the label version, each index below the depth appends its own entry, and that
		/// entry uses the index text twice, so the tooltip lists one line per ancestor level before
		/// the template values.
		/// </summary>
		protected override string BuildTooltipTemplateText(List<IAliasedFieldDefinition> fields)
		{
			List<string> list = new List<string>();
			List<string> list2 = new List<string>();
			IMultiFieldSortDefinition hierarchicalFieldsDetailEncodingDefinition = _owner._getHierarchicalPlotDefinition()._getGenericEncodingsDefinition()._getHierarchicalFieldsDetailEncodingDefinition();
			if (hierarchicalFieldsDetailEncodingDefinition != null && hierarchicalFieldsDetailEncodingDefinition._dataFieldDefinitions != null && hierarchicalFieldsDetailEncodingDefinition._dataFieldDefinitions.Count > EmbeddedArrays.GetInt(0))
			{
				double num = _depth();
				List<IDataFieldDefinition> dataFieldDefinitions = hierarchicalFieldsDetailEncodingDefinition._dataFieldDefinitions;
				for (int i = EmbeddedArrays.GetInt(0); i < dataFieldDefinitions.Count; i += EmbeddedArrays.GetInt(1))
				{
					IDataFieldDefinition fieldDefinition = ArrayExtensions.Get(dataFieldDefinitions, i);
					string str = ResourceStrings.LookupString("", 61981) + ConvertHelper.toString((object)i) + ResourceStrings.LookupString("", 58970);
					if ((double)i < num)
					{
						ArrayExtensions.Append(list, ResourceStrings.LookupString("", 62351) + str + ResourceStrings.LookupString("", 63682) + str + ResourceStrings.LookupString("", 61228));
					}
					ArrayExtensions.Append(list2, fieldDefinition._getFieldName());
				}
			}
			List<string> collection = BuildTemplateValues(fields, list2, EmbeddedArrays.GetInt(1) != 0);
			list = ArrayExtensions.concat<string>(list, collection);
			return ArrayExtensions.Join(list, ResourceStrings.LookupString("", 59931));
		}

		/// <summary>
		/// A root point reports the plot view as its parent; any other point reports its parent
		/// point view, cast to IChartElement3.
		/// </summary>
		public override IChartElement3 parent
		{
			get
			{
				if ((object)parentPoint == null)
				{
					return _getPlotView();
				}
				return (IChartElement3)parentPoint;
			}
		}

		public string valueDefinition => model._valueDefinition();

		public ChartValue detail => model.key;

		public string name => _getName();

		public int depth => model._depth();

		public double? value => model._value();

		/// <summary>
		/// Recomputed on every read: each child view goes through the model converter and null
		/// results are filtered out, so the list can be shorter than _children.
		/// </summary>
		public List<IPointModel2> children
		{
			get
			{
				List<IPointModel2> pointModels = ArrayExtensions.Map(_children, (IHierarchicalPointView p) => HierarchicalPointModelConverter._toHierarchicalPointModel(p));
				return ArrayExtensions.filter(pointModels, (IPointModel2 pointView) => pointView != null);
			}
		}

		public IHierarchicalDataView _getHierarchicalPlotView()
		{
			return (IHierarchicalDataView)_owner;
		}

		public string _getName()
		{
			return model._name();
		}

		/// <summary>
		/// Visits only the direct children through the shared traverse helper; use
		/// _traverseHierarchicalPointView for the whole subtree.
		/// </summary>
		public void _traverseHierarchicalChildView<TContext>(Handler2<IHierarchicalPointView, TContext> handler, TContext context) where TContext : IHitItem
		{
			TraverseHelpers._traverseArrayWithTraverseContext<IHierarchicalPointView, IHierarchicalPointView, TContext>(handler, _children, context, EmbeddedArrays.GetInt(0) != 0);
		}

		/// <summary>
		/// Pre-order depth-first walk: the handler sees this view before its children. Cancellation
		/// is checked as each view is entered, so once a handler sets _cancel, every later view
		/// skips its handler; a null context never cancels.
		/// </summary>
		public void _traverseHierarchicalPointView<TContext>(Handler2<IHierarchicalPointView, TContext> handler, TContext context) where TContext : IHitItem
		{
			if ((object)context == null || !context._cancel)
			{
				handler(this, context);
				foreach (IHierarchicalPointView child in _children)
				{
					child._traverseHierarchicalPointView(handler, context);
				}
			}
		}

		/// <summary>
		/// Recursive: true if this point or any descendant is selected, stopping at the first hit.
		/// </summary>
		public bool _hasSelection()
		{
			if (_isSelected())
			{
				return EmbeddedArrays.GetInt(1) != 0;
			}
			foreach (IHierarchicalPointView child in _children)
			{
				if (child._hasSelection())
				{
					return EmbeddedArrays.GetInt(1) != 0;
				}
			}
			return EmbeddedArrays.GetInt(0) != 0;
		}

		public List<IHierarchicalPointView> _children
		{
			get
			{
				return childViews;
			}
			private set
			{
				childViews = value;
			}
		}

		public int _depth()
		{
			return model._depth();
		}

		public List<string> _path()
		{
			return model._path();
		}

		public ChartValue _key()
		{
			return model.key;
		}

		/// <summary>
		/// Share among siblings: the parent's children's values are summed and this value is
		/// divided by the sum, e.g. 2 over a total of 10 gives 0.2, and -2 also gives 0.2 because
		/// of abs. A root returns the GetDouble(1) constant, and a sum equal to GetDouble(0)
		/// returns that constant instead of dividing.
		/// </summary>
		public double _percentageDetail()
		{
			if ((object)parentPoint == null)
			{
				return EmbeddedArrays.GetDouble(1);
			}
			TParentView val = parentPoint;
			double num = EmbeddedArrays.GetDouble(0);
			foreach (IHierarchicalPointView child in val._children)
			{
				num += child._getDataValue();
			}
			if (num == EmbeddedArrays.GetDouble(0))
			{
				return EmbeddedArrays.GetDouble(0);
			}
			return MathHelper.abs(_getDataValue() / num);
		}

		/// <summary>
		/// Share among all views at the same depth across the whole tree: it walks from the root,
		/// collects every view whose depth matches, and divides this value by their total. The walk
		/// runs once per call, so the cost grows with the tree size.
		/// </summary>
		public double _percentageLevel()
		{
			if ((object)parentPoint == null)
			{
				return EmbeddedArrays.GetDouble(1);
			}
			IHierarchicalPointView rootPointView = _getHierarchicalPlotView()._getRootPointView();
			List<IHierarchicalPointView> sameDepthViews = new List<IHierarchicalPointView>();
			rootPointView._traverseHierarchicalPointView<IHitItem>(delegate(IHierarchicalPointView p, IHitItem c)
			{
				if (p._depth() == _depth())
				{
					ArrayExtensions.Append(sameDepthViews, p);
				}
			}, null);
			// The reduce starts from GetDouble(0), the same value the next line compares against
			// to avoid dividing by it.
			double num = ArrayExtensions.reduce(sameDepthViews, (double arg, IHierarchicalPointView p) => arg + p._getDataValue(), EmbeddedArrays.GetDouble(0));
			if (num == EmbeddedArrays.GetDouble(0))
			{
				return EmbeddedArrays.GetDouble(0);
			}
			return MathHelper.abs(_getDataValue() / num);
		}

		/// <summary>
		/// Share of the whole plot: this value divided by the root view's value, with the same root
		/// and zero-total handling as the other two percentages.
		/// </summary>
		public double _percentagePlot()
		{
			if ((object)parentPoint == null)
			{
				return EmbeddedArrays.GetDouble(1);
			}
			IHierarchicalPointView rootPointView = _getHierarchicalPlotView()._getRootPointView();
			double num = _getDataValue();
			double num2 = rootPointView._getDataValue();
			if (num2 == EmbeddedArrays.GetDouble(0))
			{
				return EmbeddedArrays.GetDouble(0);
			}
			return MathHelper.abs(num / num2);
		}

		public override IPlotView _getPlotView()
		{
			return (IPlotView)_owner;
		}

		/// <summary>
		/// For a token syntax the token, not the syntax expression, is compared; only the three
		/// listed tokens get the number default format, and anything else returns null so the
		/// caller falls back to its own formatting.
		/// </summary>
		public string _getDefaultFormat(IExpressionSyntax axis)
		{
			string syntaxExpression = axis.syntaxExpression;
			if (axis is ITokenSyntax)
			{
				syntaxExpression = ((ITokenSyntax)axis).token;
			}
			if (syntaxExpression == ResourceStrings.LookupString("", 62949) || syntaxExpression == ResourceStrings.LookupString("", 59215) || syntaxExpression == ResourceStrings.LookupString("", 62494))
			{
				return _owner._stringFormatting().defaultFormat(DataType.Number, EmbeddedArrays.GetInt(1) != 0);
			}
			return null;
		}

		public string _getDefaultFormatType()
		{
			return null;
		}

		public IValueFormatter _getStringFormatting()
		{
			return _owner._stringFormatting();
		}

		/// <summary>
		/// Each category handler knows two tokens, one that returns a fixed resource string and one
		/// that returns the matching percentage, and returns null for any other token.
		/// </summary>
		private IStringifiable GetDetailTokenValue(string token)
		{
			if (token == ResourceStrings.LookupString("", 61494))
			{
				return new FormattedValue(ResourceStrings.LookupString("", 57897), _owner._stringFormatting());
			}
			if (token == ResourceStrings.LookupString("", 60362))
			{
				return new FormattedValue(_percentageDetail(), _owner._stringFormatting());
			}
			return null;
		}

		private IStringifiable GetLevelTokenValue(string token)
		{
			if (token == ResourceStrings.LookupString("", 63297))
			{
				return new FormattedValue(ResourceStrings.LookupString("", 61093), _owner._stringFormatting());
			}
			if (token == ResourceStrings.LookupString("", 63561))
			{
				return new FormattedValue(_percentageLevel(), _owner._stringFormatting());
			}
			return null;
		}

		private IStringifiable GetPlotTokenValue(string token)
		{
			if (token == ResourceStrings.LookupString("", 57625))
			{
				return new FormattedValue(ResourceStrings.LookupString("", 63556), _owner._stringFormatting());
			}
			if (token == ResourceStrings.LookupString("", 57874))
			{
				return new FormattedValue(_percentagePlot(), _owner._stringFormatting());
			}
			return null;
		}

		/// <summary>
		/// Handles three tokens for the aggregate value encoding: the field's name, the aggregated
		/// value of that field, and the aggregate's name; each returns null when its value is
		/// missing.
		/// </summary>
		private IStringifiable GetValueTokenValue(string token)
		{
			IValueFieldEncoding aggregateValueEncodingDefinition = _owner._getHierarchicalPlotDefinition()._getGenericEncodingsDefinition()._getAggregateValueEncodingDefinition();
			if (token == ResourceStrings.LookupString("", 60118))
			{
				string text = aggregateValueEncodingDefinition._fieldDefinition._getFieldName();
				if (text != null)
				{
					return new FormattedValue(text, _owner._stringFormatting());
				}
				return null;
			}
			if (token == ResourceStrings.LookupString("", 62775))
			{
				ChartValue val = _getAggregateValue(aggregateValueEncodingDefinition._fieldDefinition._getDataField(), aggregateValueEncodingDefinition._aggregate);
				if (val != (ChartValue)null)
				{
					return new FormattedValue(val, _owner._stringFormatting());
				}
				return null;
			}
			if (token == ResourceStrings.LookupString("", 58596))
			{
				Aggregate? aggregate = aggregateValueEncodingDefinition._aggregate;
				if (aggregate.HasValue)
				{
					Aggregate value = aggregate.Value;
					string text2 = OptionEnumConverters._toStringFromAggregate(value);
					if (text2 != null)
					{
						return new FormattedValue(text2, _owner._stringFormatting());
					}
				}
				return null;
			}
			return null;
		}

		/// <summary>
		/// With no order, the field at depth minus GetInt(1), the node's own level, is used; with
		/// an order below the depth, that ancestor level's field is used; an order at or past the
		/// depth, or a depth at or below GetInt(0), yields null.
		/// </summary>
		private IStringifiable GetFieldTokenValue(string token, double? order)
		{
			IMultiFieldSortDefinition hierarchicalFieldsDetailEncodingDefinition = _owner._getHierarchicalPlotDefinition()._getGenericEncodingsDefinition()._getHierarchicalFieldsDetailEncodingDefinition();
			if (hierarchicalFieldsDetailEncodingDefinition != null && hierarchicalFieldsDetailEncodingDefinition._dataFieldDefinitions != null && hierarchicalFieldsDetailEncodingDefinition._dataFieldDefinitions.Count > EmbeddedArrays.GetInt(0))
			{
				List<IDataFieldDefinition> dataFieldDefinitions = hierarchicalFieldsDetailEncodingDefinition._dataFieldDefinitions;
				int num = _depth();
				if (num <= EmbeddedArrays.GetInt(0))
				{
					return null;
				}
				IDataFieldDefinition fieldDefinition = null;
				if (!order.HasValue)
				{
					fieldDefinition = ArrayExtensions.Get(dataFieldDefinitions, num - EmbeddedArrays.GetInt(1));
				}
				else if (order < num)
				{
					fieldDefinition = ArrayExtensions.Get(dataFieldDefinitions, order);
				}
				if (fieldDefinition != null)
				{
					if (token == ResourceStrings.LookupString("", 61773))
					{
						string text = fieldDefinition._label;
						if (text != null)
						{
							return new FormattedValue(text, _owner._stringFormatting());
						}
						return null;
					}
					if (token == ResourceStrings.LookupString("", 61957))
					{
						// A default Aggregate is passed here, while the value tokens pass the
						// encoding's own aggregate.
						ChartValue val = _getAggregateValue(fieldDefinition._getDataField(), default(Aggregate));
						if (val != (ChartValue)null)
						{
							return new FormattedValue(val, _owner._stringFormatting());
						}
						return null;
					}
				}
			}
			return null;
		}

		/// <summary>
		/// Entry point for template tokens: the category picks one of five lookups, and a null or
		/// unknown category yields null, as does any token a lookup does not know.
		/// </summary>
		public IStringifiable getTokenValue(string category, string token, double? order)
		{
			if (category == null)
			{
				return null;
			}
			if (category == ResourceStrings.LookupString("", 58591))
			{
				return GetDetailTokenValue(token);
			}
			if (category == ResourceStrings.LookupString("", 61076))
			{
				return GetLevelTokenValue(token);
			}
			if (category == ResourceStrings.LookupString("", 62539))
			{
				return GetPlotTokenValue(token);
			}
			if (category == ResourceStrings.LookupString("", 61835))
			{
				return GetValueTokenValue(token);
			}
			if (category == ResourceStrings.LookupString("", 62891))
			{
				return GetFieldTokenValue(token, order);
			}
			return null;
		}

		public object getIdentifierValue(string id)
		{
			return IdentifierResolver.getIdentifierValue(this, id);
		}

		/// <summary>
		/// Two interface ids answer with this view itself; every other id goes to the base class.
		/// </summary>
		public override IInterfaceQueryable queryInterface(string id)
		{
			if (!(id == ResourceStrings.LookupString("", 59201)) && !(id == ResourceStrings.LookupString("", 61796)))
			{
				return base.queryInterface(id);
			}
			return this;
		}
	}
}
