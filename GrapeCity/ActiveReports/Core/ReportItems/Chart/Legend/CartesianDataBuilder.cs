/*
 * Turns a Cartesian series definition into chart points by running one grouped, filtered and
 * aggregated query per series group and mapping each leaf result slice to a category value and a
 * list of value-axis models. BuildPointsTree drives the work: it builds the query and picks the
 * slices to walk, either all top-level slices or the children of the matching mirror slice.
 * CategoryVisitor then files each created point under a joined category key in a per-series
 * bucket. SeriesContext walks the inherited category tree and copies those buckets, in tree order,
 * into the shared result list and into the series itself. Aggregate names are built as the
 * aggregate's string, an underscore and the field name, and both the query and GetValueModels
 * build them this way, so the two must stay in step.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  using DataVisualization.Options;
  using System;
  using System.Linq;
  using System.Collections.Generic;
  using System.Text.Encodings.Web;
  using System.Text.Json;
  using System.Text.Json.Serialization;
  /// <summary>
  /// Creates data points only for OHLC value definitions, as CandlestickPoint, and builds both axes
  /// through CandlestickFactory before falling back to the base builder.
  /// </summary>
  internal class CartesianDataBuilder : CategoryBuilder<SeriesDefinition> {
    public CartesianDataBuilder(SeriesDefinition definition,IDataSource2 source,PlotContext context)
    : base(definition,source,context){}

    /// <summary>
    /// Returns every series' points in one list, ordered first by group and then by the category
    /// tree. Each group's points are also appended to that group's own point list.
    /// </summary>
    protected override System.Collections.Generic.List<CartesianPointData> BuildPointsTree(System.Collections.Generic.List<CartesianGroupData> groups) {
      CartesianDataBuilder.BuildContext context=new CartesianDataBuilder.BuildContext();
      context.Owner=this;
      // Every group in the loop shares the category encoding, the reversed copy of its fields and
      // both detail encodings.
      PlotContext categoryEncoding=_definition._getGenericEncodingsDefinition()._getCartesianCategoryEncodingDefinition();
      // The slice copy keeps the reverse from touching the encoding's own field list, so the
      // groupings below use the category fields in reverse order.
      System.Collections.Generic.List<IDataFieldDefinition> categoryFields=ArrayExtensions.reverse<IDataFieldDefinition>(ArrayExtensions.slice<IDataFieldDefinition>(categoryEncoding._dataFieldDefinitions));
      IGroupedFieldDefinition detailEncoding=_definition._getGenericEncodingsDefinition()._getClusterOrStackDetailEncodingDefinition();
      IGroupedFieldDefinition mirrorDetail=GetMirrorDetailDefinition();
      context.Points=new System.Collections.Generic.List<CartesianPointData>();
      foreach (CartesianGroupData group in groups){
        CartesianDataBuilder.SeriesContext series=new CartesianDataBuilder.SeriesContext();
        series.Context=context;
        series.Series=group;
        IDimension xAxis=group.GetXAxis();
        IDimension yAxis=group.GetYAxis();
        // Lookup of x-axis values keyed the same way as the point keys, through JoinKeys of keys
        // and raw value. It is filled only when the axis's default scale type is 0; otherwise it
        // stays empty.
        BucketDictionary<ChartValue,IDimensionValue> xValues=new BucketDictionary<ChartValue,IDimensionValue>();
        if((int)xAxis._getDefinition()._getDefaultScaleType() == 0) {
          foreach (IDimensionValue xValue in xAxis._dimensionValues()) {
            ChartValue xKey=JoinKeys(xValue.Keys,xValue.rawValue);
            xValues._set(xKey,xValue);
          }
        }
        // The y-axis lookup is keyed by raw value alone, unlike the x lookup.
        BucketDictionary<ChartValue,IDimensionValue> yValues=new BucketDictionary<ChartValue,IDimensionValue>();
        if((int)yAxis._getDefinition()._getDefaultScaleType() == 0) {
          foreach (IDimensionValue yValue in yAxis._dimensionValues()) {
            yValues._set(yValue.rawValue,yValue);
          }
        }
        System.Collections.Generic.List<FilterItem> filters=new System.Collections.Generic.List<FilterItem>();
        System.Collections.Generic.List<DataGroupDefinition> groupings=new System.Collections.Generic.List<DataGroupDefinition>();
        System.Collections.Generic.List<AggregateItem> aggregates=new System.Collections.Generic.List<AggregateItem>();
        IQueryBuilder query=dataSource._getDataSourceDefinition()._buildQuery(dataSource);
        // Grouping order sets the slice tree's nesting: mirror detail is outermost, then the
        // cluster or stack detail, then the category fields. The slice selection and detail loop
        // below depend on this nesting.
        if(mirrorDetail!=null){
          ArrayExtensions.Append<DataGroupDefinition>(groupings,new DataGroupDefinition[]{new GroupingOption(new GroupingDefinition(mirrorDetail._dataFieldDefinition,mirrorDetail._sortDefinition,null,null),null)});
        }
        if(detailEncoding!=null){
          ArrayExtensions.Append<DataGroupDefinition>(groupings,new DataGroupDefinition[]{new GroupingOption(new GroupingDefinition(detailEncoding._dataFieldDefinition,detailEncoding._sortDefinition,null,null),null)});
        }
        // When nulls are excluded, a named category filter covering all the category fields is
        // added.
        if(categoryEncoding._excludeNulls){
          ArrayExtensions.Append<FilterItem>(filters,new FilterItem[]{new DataFilterDefinition(NamedFilter._categoryFilter,categoryFields)});
        }
        if(categoryEncoding._filterDefinition!=null){
          ArrayExtensions.Append<FilterItem>(filters,new FilterItem[]{new DataFilterDefinition(categoryEncoding._filterDefinition,(new System.Collections.Generic.List<IDataFieldDefinition>()))});
        }
        foreach (IDataFieldDefinition field in categoryFields) {
          ArrayExtensions.Append<DataGroupDefinition>(groupings,new DataGroupDefinition[]{new GroupingOption(new GroupingDefinition(field,categoryEncoding._sortDefinition,null,categoryEncoding._dateMode),null)});
        }
        IFilterableEncoding valueDefinition=group._yValueDefinition();
        // An OHLC definition adds up to four aggregates, one each for high, low, open and close
        // when that field is set. Each uses the default aggregate value, so its name reads
        // aggregate, underscore, field name.
        if(valueDefinition is OhlcDefinition){
          OhlcDefinition ohlc=valueDefinition as OhlcDefinition;
          ITypedDataFieldDefinition<IDataField2> high=ohlc._highFieldDefinition;
          GrapeCity.DataVisualization.Options.Aggregate aggregate=default(GrapeCity.DataVisualization.Options.Aggregate);
          if(high!=null){
            // GetValueModels rebuilds this exact name to read the result from ValuesByName, so
            // both places must use the same aggregate.
            string highName=((OptionEnumConverters._toStringFromAggregate(aggregate))+("_"))+high._getFieldName();
            ArrayExtensions.Append<AggregateItem>(aggregates,new AggregateItem[]{new AggregateFieldDefinition(high,aggregate,highName)});
          }
          ITypedDataFieldDefinition<IDataField2> low=ohlc._lowFieldDefinition;
          if(low!=null){
            string lowName=((OptionEnumConverters._toStringFromAggregate(aggregate))+("_"))+low._getFieldName();
            ArrayExtensions.Append<AggregateItem>(aggregates,new AggregateItem[]{new AggregateFieldDefinition(low,aggregate,lowName)});
          }
          ITypedDataFieldDefinition<IDataField2> open=ohlc._openFieldDefinition;
          if(open!=null){
            string openName=((OptionEnumConverters._toStringFromAggregate(aggregate))+("_"))+open._getFieldName();
            ArrayExtensions.Append<AggregateItem>(aggregates,new AggregateItem[]{new AggregateFieldDefinition(open,aggregate,openName)});
          }
          ITypedDataFieldDefinition<IDataField2> close=ohlc._closeFieldDefinition;
          if(close!=null){
            string closeName=((OptionEnumConverters._toStringFromAggregate(aggregate))+("_"))+close._getFieldName();
            ArrayExtensions.Append<AggregateItem>(aggregates,new AggregateItem[]{new AggregateFieldDefinition(close,aggregate,closeName)});
          }
          if(ohlc._filterDefinition!=null){
            ArrayExtensions.Append<FilterItem>(filters,new FilterItem[]{new DataFilterDefinition(ohlc._filterDefinition,(new System.Collections.Generic.List<IDataFieldDefinition>()))});
          }
        }
        else {
          // A transaction definition adds a single aggregate. GetValueModels later reads it back
          // four times.
          if(valueDefinition is TransactionDefinition){
            ITypedDataFieldDefinition<IDataField2> transaction=(valueDefinition as TransactionDefinition)._transactionDataFieldDefinition;
            GrapeCity.DataVisualization.Options.Aggregate transactionAggregate=default(GrapeCity.DataVisualization.Options.Aggregate);
            string transactionName=((OptionEnumConverters._toStringFromAggregate(transactionAggregate))+("_"))+transaction._getFieldName();
            ArrayExtensions.Append<AggregateItem>(aggregates,new AggregateItem[]{new AggregateFieldDefinition(transaction,transactionAggregate,transactionName)});
          }
        }
        // Because the list was reversed, the last entry here is the first field of the encoding's
        // own list. It is aggregated as well, alongside the inherited encoding, text, tooltip and
        // extend aggregates and filters.
        IDataFieldDefinition lastField=ArrayExtensions.Get<IDataFieldDefinition>(categoryFields,categoryFields.Count-1);
        {
          GrapeCity.DataVisualization.Options.Aggregate categoryAggregate=default(GrapeCity.DataVisualization.Options.Aggregate);
          string categoryName=((OptionEnumConverters._toStringFromAggregate(categoryAggregate))+("_"))+lastField._getFieldName();
          ArrayExtensions.Append<AggregateItem>(aggregates,new AggregateItem[]{new AggregateFieldDefinition(lastField,categoryAggregate,categoryName)});
          ArrayExtensions.Append<AggregateItem>(aggregates,ArrayExtensions.toArray<AggregateItem>(GetEncodingAggregates()));
          ArrayExtensions.Append<AggregateItem>(aggregates,ArrayExtensions.toArray<AggregateItem>(GetTextAggregates()));
          ArrayExtensions.Append<AggregateItem>(aggregates,ArrayExtensions.toArray<AggregateItem>(GetTooltipAggregates()));
          ArrayExtensions.Append<AggregateItem>(aggregates,ArrayExtensions.toArray<AggregateItem>(GetExtendAggregates()));
          ArrayExtensions.Append<FilterItem>(filters,ArrayExtensions.toArray<FilterItem>(GetFilterDefinitions()));
        }
        // One query per group. Filters, groupings and aggregates all go in before query() runs.
        QueryPlan plan=query.filter(filters).groupBy(groupings).aggregate(aggregates).query();
        System.Collections.Generic.List<IDataSourceSlices> slices=new System.Collections.Generic.List<IDataSourceSlices>();
        // With no mirror detail, or a group that is not a mirror group, every top-level slice is
        // used. Otherwise only the children of the first top-level slice whose key equals the
        // mirror dimension key are used. If none matches, slices stays empty and the group gets no
        // points.
        if ((mirrorDetail==null)||(!(group is IMirrorGroup))) {
          slices=plan.groups;
        }
        else {
          foreach (IDataSourceSlices mirrorSlice in plan.groups) {
            if(DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith((mirrorSlice.key),((group as IMirrorGroup)._mirrorDimension()._key()))){
              slices=mirrorSlice._getChildren();
              break;
            }
          }
        }
        // A fresh bucket per group, keyed by joined category key, collects the points that
        // CategoryVisitor creates.
        series.PointsByKey=new BucketDictionary<ChartValue,System.Collections.Generic.List<CartesianPointData>>();
        // With a detail encoding, each top-level slice is a detail value, so its children are
        // walked with that DetailValue attached. Without one, the slices are walked directly with
        // no detail.
        if(detailEncoding!=null){
          foreach (IDataSourceSlices detailSlice in slices) {
            DetailValue detail=new DetailValue(detailEncoding,detailSlice.key);
            __n1add800a5124b47273590edf(group,detail,detailSlice._getChildren(),categoryFields,xAxis,yAxis,xValues,yValues,series.PointsByKey);
          }
        }
        else {
          __n1add800a5124b47273590edf(group,null,slices,categoryFields,xAxis,yAxis,xValues,yValues,series.PointsByKey);
        }
        // Visits the inherited category tree depth-first so the points are output in category
        // order, not in query result order.
        TreeTraversal._traverseDFS<CategoryModel>(categoryNodes,(new TreeNodeAction<CategoryModel>(series.AddLeafPoints)),0);
      }
      return context.Points;
    }

    /// <summary>
    /// Bundles the axes, lookups and target bucket into a CategoryVisitor and walks the slice tree
    /// depth-first. Only leaf slices produce points.
    /// </summary>
    protected override void __n1add800a5124b47273590edf(CartesianGroupData series,IGroupingKeyDefinition detail,System.Collections.Generic.List<IDataSourceSlices> slices,System.Collections.Generic.List<IDataFieldDefinition> dataFields,IDimension categoryAxis,IDimension valueAxis,BucketDictionary<ChartValue,IDimensionValue> categoryValues,BucketDictionary<ChartValue,IDimensionValue> valueValues,BucketDictionary<ChartValue,System.Collections.Generic.List<CartesianPointData>> pointsByKey) {
      CartesianDataBuilder.CategoryVisitor visitor=new CartesianDataBuilder.CategoryVisitor();
      visitor.Owner=this;
      visitor.DataFields=dataFields;
      visitor.CategoryAxis=categoryAxis;
      visitor.CategoryValues=categoryValues;
      visitor.Series=series;
      visitor.ValueAxis=valueAxis;
      visitor.ValueValues=valueValues;
      visitor.Formatter=detail;
      visitor.PointsByKey=pointsByKey;
      TreeTraversal._traverseDFS<IDataSourceSlices>(slices,(new TreeNodeAction<IDataSourceSlices>(visitor.VisitCategory)),0);
    }

    /// <summary>
    /// Always yields four raw values in high, low, open, close order for OHLC, using null for an
    /// unset field, or the same transaction value four times. Any other value definition yields an
    /// empty list. The raw values are then wrapped as DataValue2 models.
    /// </summary>
    private System.Collections.Generic.List<IDimensionValue> GetValueModels(IDataSourceSlices slice,IFilterableEncoding valueDefinition,IDimension valueAxis,BucketDictionary<ChartValue,IDimensionValue> valueLookup) {
      System.Collections.Generic.List<ChartValue> values=new System.Collections.Generic.List<ChartValue>();
      if(valueDefinition is OhlcDefinition){
        OhlcDefinition ohlc=valueDefinition as OhlcDefinition;
        System.Collections.Generic.List<ITypedDataFieldDefinition<IDataField2>> fields=new System.Collections.Generic.List<ITypedDataFieldDefinition<IDataField2>>();
        fields.Add(ohlc._highFieldDefinition);
        fields.Add(ohlc._lowFieldDefinition);
        fields.Add(ohlc._openFieldDefinition);
        fields.Add(ohlc._closeFieldDefinition);
        GrapeCity.DataVisualization.Options.Aggregate aggregate=default(GrapeCity.DataVisualization.Options.Aggregate);
        foreach (ITypedDataFieldDefinition<IDataField2> field in fields) {
          if(field!=null){
            string name=((OptionEnumConverters._toStringFromAggregate(aggregate))+("_"))+field._getFieldName();
            // Reads the aggregate by the same name that BuildPointsTree gave it.
            ArrayExtensions.Append<ChartValue>(values,new ChartValue[]{slice.ValuesByName._get(name)});
          }
          else {
            ChartValue empty=null;
            ArrayExtensions.Append<ChartValue>(values,new ChartValue[]{empty});
          }
        }
      }
      else {
        if(valueDefinition is TransactionDefinition){
          string name;
          ITypedDataFieldDefinition<IDataField2> transaction=(valueDefinition as TransactionDefinition)._transactionDataFieldDefinition;
          name=((OptionEnumConverters._toStringFromAggregate(default(GrapeCity.DataVisualization.Options.Aggregate)))+("_"))+transaction._getFieldName();
          ChartValue value=slice.ValuesByName._get(name);
          ArrayExtensions.Append<ChartValue>(values,new ChartValue[]{value});
          ArrayExtensions.Append<ChartValue>(values,new ChartValue[]{value});
          ArrayExtensions.Append<ChartValue>(values,new ChartValue[]{value});
          ArrayExtensions.Append<ChartValue>(values,new ChartValue[]{value});
        }
      }
      System.Collections.Generic.List<IDimensionValue> models=new System.Collections.Generic.List<IDimensionValue>();
      {
        foreach (ChartValue value in values) {
          ArrayExtensions.Append<IDimensionValue>(models,new IDimensionValue[]{new DataValue2(value,null,null)});
        }
        // When the value axis's default scale type is 0, each model is replaced by every axis
        // dimension value whose raw value equals it. For example, values 5, 3, 4, 4 against axis
        // values 3, 4, 5 give the axis objects for 5, 3, 4, 4. A value that matches nothing is
        // dropped, so the result may have fewer than four entries.
        if((int)valueAxis._getDefinition()._getDefaultScaleType()==0){
          System.Collections.Generic.List<IDimensionValue> matched=new System.Collections.Generic.List<IDimensionValue>();
          {
            foreach (IDimensionValue model in models) {
              foreach (IDimensionValue dimensionValue in valueAxis._dimensionValues()) {
                if(DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(model.rawValue,dimensionValue.rawValue)){
                  ArrayExtensions.Append<IDimensionValue>(matched,new IDimensionValue[]{dimensionValue});
                }
              }
            }
          }
          models=matched;
        }
        return models;
      }
    }

    /// <summary>
    /// Uses the first axis option the cached CategoryAxisFilter accepts, or null if none does.
    /// Falls back to the base axis when the factory returns null.
    /// </summary>
    protected override IDimension CreateValueAxis(EncodingDefinition encoding,IDataSource2 source) {
      CandlestickFactory factory=new CandlestickFactory();
      System.Collections.Generic.List<IAxis2> axisOptions=_definition._axisOptions;
      // The filter delegate is created on first use and cached in a static field, so later calls
      // reuse it.
      System.Func<IAxis2,bool> filter=CartesianDataBuilder.AxisFilters.CategoryAxisFilter;
      if(filter==null){
        filter=new System.Func<IAxis2,bool>(CartesianDataBuilder.AxisFilters.Instance.IsCategoryAxis);
        CartesianDataBuilder.AxisFilters.CategoryAxisFilter=filter;
      }
      System.Collections.Generic.List<IAxis2> axes=ArrayExtensions.filter<IAxis2>(axisOptions,filter);
      IDimension axis=factory.build(encoding,( (axes.Count)>0 )?(ArrayExtensions.Get<IAxis2>(axes,0)
      ):(null),_getCartesianPlotDefinition());
      return (axis!=null)?(axis):(base.CreateValueAxis(encoding,source));
    }

    /// <summary>
    /// Same pattern as CreateValueAxis, using the cached ValueAxisFilter and IsValueAxis, with the
    /// base category axis as the fallback.
    /// </summary>
    protected override IDimension CreateCategoryAxis(EncodingDefinition encoding,IDataSource2 source) {
      CandlestickFactory factory=new CandlestickFactory();
      System.Collections.Generic.List<IAxis2> axisOptions=_definition._axisOptions;
      System.Func<IAxis2,bool> filter=CartesianDataBuilder.AxisFilters.ValueAxisFilter;
      if(filter==null){
        filter=new System.Func<IAxis2,bool>(CartesianDataBuilder.AxisFilters.Instance.IsValueAxis);
        CartesianDataBuilder.AxisFilters.ValueAxisFilter=filter;
      }
      System.Collections.Generic.List<IAxis2> axes=ArrayExtensions.filter<IAxis2>(axisOptions,filter);
      IDimension axis=factory.build(encoding,( (axes.Count)>0 )?(ArrayExtensions.Get<IAxis2>(axes,0)
      ):(null),_getCartesianPlotDefinition());
      return (axis!=null)?(axis):(base.CreateCategoryAxis(encoding,source));
    }

    /// <summary>
    /// True only when a category model exists and at least one value model survived GetValueModels.
    /// </summary>
    protected bool HasCategoryValue(IDimensionValue category,System.Collections.Generic.List<IDimensionValue> values) {
      return (category!=null)&&((values.Count)>0);
    }

    /// <summary>
    /// Returns null when the category or values are missing, and also for any definition other than
    /// OHLC. A CandlestickPoint gets a string formatter from the plugin collection and an extend
    /// map built from the slice's named values.
    /// </summary>
    protected CartesianPointData CreateDataPoint(CartesianGroupData series,IDataSlice slices,IDimensionValue category,System.Collections.Generic.List<IDimensionValue> values,IGroupingKeyDefinition detail,BucketDictionary<string,ChartValue> valuesByName = (null)) {
      if(!(HasCategoryValue(category,values))){
        return null;
      }
      IFilterableEncoding valueDefinition=series._yValueDefinition();
      if(valueDefinition!=null){
        OhlcDefinition ohlc=(valueDefinition is OhlcDefinition
        )?(valueDefinition as OhlcDefinition
        ):(null);
        if(ohlc!=null){
          IValueFormatter formatter=(FormatBuilders._defaultBuildInstringFormatBuilders())._stringFormating(null,pluginCollection);
          return new CandlestickPoint(series,slices,category,values,detail,formatter,BuildExtendMap(valuesByName),valuesByName);
        }
      }
      return null;
    }
    /// <summary>
    /// Holds one shared instance plus the two delegates that the axis-creation methods fill on
    /// first use.
    /// </summary>
    [System.Serializable]
    private sealed class AxisFilters {
      public static System.Func<IAxis2,bool> CategoryAxisFilter;

      public static System.Func<IAxis2,bool> ValueAxisFilter;

      public static readonly CartesianDataBuilder.AxisFilters Instance=new CartesianDataBuilder.AxisFilters();

      public AxisFilters(){}

      /// <summary>
      /// Matches axis options whose type converts to 0. IsValueAxis below matches type 1.
      /// </summary>
      internal bool IsCategoryAxis(IAxis2 axis) {
        return (int)axis.type==0;
      }

      internal bool IsValueAxis(IAxis2 axis) {
        return (int)axis.type==1;
      }
    }

    /// <summary>
    /// State shared by every series in one BuildPointsTree call. Points is the combined output list
    /// that the method returns.
    /// </summary>
    private sealed class BuildContext {
      public CartesianDataBuilder Owner;

      public System.Collections.Generic.List<CartesianPointData> Points;

      public BuildContext(
      ){}
    }

    /// <summary>
    /// Per-group state. Its AddLeafPoints method serves as the category tree callback.
    /// </summary>
    private sealed class SeriesContext {
      public CartesianGroupData Series;

      public BucketDictionary<ChartValue,System.Collections.Generic.List<CartesianPointData>> PointsByKey;

      public CartesianDataBuilder.BuildContext Context;

      public SeriesContext(
      ){}

      /// <summary>
      /// Only leaf category nodes add points. The key is built with the same JoinKeys call that
      /// CategoryVisitor uses, so the two must agree. Nodes with no bucket add nothing.
      /// </summary>
      internal void AddLeafPoints(CategoryModel node,int depth) {
        if((node._getChildren().Count)>0){
          return;
        }
        System.Collections.Generic.List<CartesianPointData> points=(PointsByKey._get((Context.Owner.JoinKeys(node._getKeys(),node.key))));
        if(points!=null){
          foreach (CartesianPointData point in points) {
            // Each point is added both to the combined list and to the series' own point list.
            ArrayExtensions.Append<CartesianPointData>(Context.Points,new CartesianPointData[]{point});
            ArrayExtensions.Append<CartesianPointData>(Series._getCartesianPointsData(),new CartesianPointData[]{point});
          }
        }
      }
    }

    /// <summary>
    /// Carries everything needed to turn one leaf slice into a point. Its fields are set in the
    /// method with the odd name before the traversal starts.
    /// </summary>
    private sealed class CategoryVisitor {
      public CartesianDataBuilder Owner;

      public System.Collections.Generic.List<IDataFieldDefinition> DataFields;

      public IDimension CategoryAxis;

      public BucketDictionary<ChartValue,IDimensionValue> CategoryValues;

      public CartesianGroupData Series;

      public IDimension ValueAxis;

      public BucketDictionary<ChartValue,IDimensionValue> ValueValues;

      /// <summary>
      /// Holds the detail key for the current detail slice, or null when there is no detail
      /// encoding. It is passed on as the point's detail.
      /// </summary>
      public IGroupingKeyDefinition Formatter;

      public BucketDictionary<ChartValue,System.Collections.Generic.List<CartesianPointData>> PointsByKey;

      public CategoryVisitor(
      ){}

      /// <summary>
      /// Inner slices are skipped. For leaves, the category comes from the inherited FindValueModel
      /// and the values from GetValueModels. A null point, meaning no category, no values or a
      /// non-OHLC definition, is discarded.
      /// </summary>
      internal void VisitCategory(IDataSourceSlices slice,int depth) {
        if((slice._getChildren().Count)>0){
          return;
        }
        IDimensionValue category=Owner.FindValueModel(slice,DataFields,CategoryAxis,CategoryValues);
        System.Collections.Generic.List<IDimensionValue> values=Owner.GetValueModels(slice,Series._yValueDefinition(),ValueAxis,ValueValues);
        CartesianPointData point=Owner.CreateDataPoint(Series,slice._dataSlices,category,values,Formatter,slice.ValuesByName);
        if(point==null){
          return;
        }
        // Category is non-null here because CreateDataPoint returns null without it. Points
        // sharing a category key, such as one per detail value, build up in one list in slice
        // order.
        ChartValue key=Owner.JoinKeys(category.Keys,category.rawValue);
        System.Collections.Generic.List<CartesianPointData> points=PointsByKey._get(key);
        // Creates the bucket the first time a key is seen, then appends to it.
        if((points==null)){
          points=(new System.Collections.Generic.List<CartesianPointData>());
          (PointsByKey)._set(key,points);
        }
        ArrayExtensions.Append<CartesianPointData>(points,new CartesianPointData[]{point});
      }
    }
  }
}
