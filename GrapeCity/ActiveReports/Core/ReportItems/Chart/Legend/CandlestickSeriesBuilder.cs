/*
 * Builds candlestick series. Each axis dimension comes from CandlestickFactory, and the base
 * builder is used when the factory returns null. For points, it runs one data query per group that
 * selects the x field, any set OHLC fields and an optional detail field. Filters and aggregates
 * collected from the definition are applied. Each returned item becomes a CandlestickPoint, which
 * is added to the result, to its group's point list and, when one can be matched, to a series
 * slice.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.Core.Rendering;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
internal class CandlestickSeriesBuilder : CartesianSeriesBuilder2 {
	public CandlestickSeriesBuilder(SeriesDefinition definition, IDataSource2 source):base(definition,source) 
	{}
	
	protected override IDimension CreateValueAxis(EncodingDefinition encoding, IDataSource2 source) {
	
		var axisBuildr = new CandlestickFactory();
	
		// The first axis option of type 0 is handed to the factory, or null when there is none.
		var xAxisDefinitions = _definition._axisOptions.filter(i => (int)i.type == 0);
		var theAxis = axisBuildr.build(encoding, xAxisDefinitions.Count > 0 ? xAxisDefinitions.Get(0) : null, _getCartesianPlotDefinition());
	 
		// A null result means the encoding is neither OHLC nor a transaction, so the base builder
		// handles it.
		return theAxis == null ? base.CreateValueAxis (encoding,source) : theAxis;
	}
	
	protected override IDimension CreateCategoryAxis(EncodingDefinition encoding, IDataSource2 source) {
	
		var myBuilder = new CandlestickFactory();
	
		// Same as the value axis, but using the first axis option of type 1.
		var xAxisDefinitions = _definition._axisOptions.filter(i => (int)i.type == 1);
		var theAxis = myBuilder.build(encoding, xAxisDefinitions.Count > 0 ? xAxisDefinitions.Get(0) : null, _getCartesianPlotDefinition());
		
		return theAxis == null ? base.CreateCategoryAxis (encoding,source) : theAxis;
	}
	
	
	protected override List<CartesianPointData> CreateCartesianPoints(List<CartesianGroupData> groups) {
	
		#region Build each point from grouped seriesData
	
		
		// When there is no cluster or stack detail encoding, this is null and points attach to the
		// group's first slice.
		var detailEncoding = _definition._getGenericEncodingsDefinition()._getClusterOrStackDetailEncodingDefinition();
	
		var stringFormatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, pluginCollection);
	
		var res = new List<CartesianPointData>();
		
		foreach(var seriesData in groups) {
		
			var xScale = seriesData.GetXAxis();
			var yScale = seriesData.GetYAxis();
			
			var seriesSlices = new BucketDictionary<ChartValue, SeriesData>();
			
			foreach(var slice in seriesData._getCartesianSeriesListData()) {
				
				
				// Slices without a detail value are left out of the map, so no point can later be
				// attached to them by key.
				if(slice._detailValue() == null) {
					continue;
				}
				
				// here slices are the result of the processing as by the moment we must connect the detailData
				// referenced in the processed slices with the original layers
				
				seriesSlices._set(slice._detailValue()._key(), slice);
			}
		
			var xScaleSliceDimensionValues = new BucketDictionary<ChartValue, IDimensionValue>();
			
			// The raw-value map is filled only when the x scale's default type is none. Otherwise
			// it stays empty and every point gets a fresh DataValue2 at the lookup below.
			if(xScale._getDefinition()._getDefaultScaleType() == GrapeCity.DataVisualization.Options.ValueScaleType.none) {
				foreach(var slice in xScale._dimensionValues()) {
					xScaleSliceDimensionValues._set(slice.rawValue, slice);
				}
			}
			
			var yScaleSliceDimensionValues = new BucketDictionary<ChartValue, IDimensionValue>();
			
			if(yScale._getDefinition()._getDefaultScaleType() == GrapeCity.DataVisualization.Options.ValueScaleType.none) {
				foreach(var slice in yScale._dimensionValues()) {
					yScaleSliceDimensionValues._set(slice.rawValue, slice);
				}
			}
			
			// Both encodings must have the expected types. If either does not, no query runs and
			// this group adds no points.
			var xEncoding = seriesData._xEncodingDefinition() is IXDataFieldEncoding ? seriesData._xEncodingDefinition() as IXDataFieldEncoding : null;
			var yEncoding = seriesData._yValueDefinition() is OhlcDefinition ? seriesData._yValueDefinition() as OhlcDefinition : null;
			
			var queryfilters = new List<FilterItem>();
			var queryselects = new List<DataFieldOptionBase>();
			var queryaggregates = new List<AggregateItem>();
			
			// A new query is built for each group from the data source definition.
			var query = dataSource._getDataSourceDefinition()._buildQuery(dataSource);
			
			if(xEncoding != null && yEncoding != null) {
			
				var seriesHighEncoding = yEncoding._highFieldDefinition;
				var seriesLowEncoding = yEncoding._lowFieldDefinition;
				var seriesOpenEncoding = yEncoding._openFieldDefinition;
				var seriesCloseEncoding = yEncoding._closeFieldDefinition;
		
				#region Prepare query for data
				
				queryselects.Append(
						new DataFieldOption(xEncoding._getXDataFieldDefinition())
				);
		
				if(seriesHighEncoding != null) {
					queryselects.Append(
						new DataFieldOption(seriesHighEncoding)
					);
				}
				
				if(seriesLowEncoding != null) {
					queryselects.Append(
						new DataFieldOption(seriesLowEncoding)
					);
				}
				
				if(seriesOpenEncoding != null) {
					queryselects.Append(
						new DataFieldOption(seriesOpenEncoding)
					);
				}
				
				if(seriesCloseEncoding != null) {
					queryselects.Append(
						new DataFieldOption(seriesCloseEncoding)
					);
				}
				
				// GROUPING
				
				if(detailEncoding != null) {
					queryselects.Append(
						new DataFieldOption(detailEncoding._dataFieldDefinition)
					);
				}
				
				// When excludeNulls is set on the x encoding, a value filter is added on the x
				// field.
				if(xEncoding._excludeNulls) {
					queryfilters.Append(
						new DataFilterDefinition(
							NamedFilter._valueFilter,
							new List<IDataFieldDefinition>{
								xEncoding._getXDataFieldDefinition()
							}
						)
					);
				}
				
				// A single value filter covers all the OHLC fields that are set.
				if(yEncoding._excludeNulls) {
				
					var notNullCheckFields = new List<IDataFieldDefinition>();
					
					if(seriesHighEncoding != null) {
						notNullCheckFields.Append(seriesHighEncoding);
					}
					
					if(seriesLowEncoding != null) {
						notNullCheckFields.Append(seriesLowEncoding);
					}
					
					if(seriesOpenEncoding != null) {
						notNullCheckFields.Append(seriesOpenEncoding);
					}
					
					if(seriesCloseEncoding != null) {
						notNullCheckFields.Append(seriesCloseEncoding);
					}
					
					queryfilters.Append(
						new DataFilterDefinition(
							NamedFilter._valueFilter,
							notNullCheckFields
						)
					);
				}
				
				// The y encoding's own filter is added with an empty field list.
				if(yEncoding._filterDefinition != null) {
					queryfilters.Append(
						new DataFilterDefinition(
							yEncoding._filterDefinition,
							new List<IDataFieldDefinition>()
						)
					);
				}
				
				queryaggregates.Append(
					GetEncodingAggregates().toArray()
				);
				
				queryaggregates.Append(
					GetTextAggregates().toArray()
				);
				
				queryaggregates.Append(
					GetTooltipAggregates().toArray()
				);
				
				queryaggregates.Append(
					GetExtendAggregates().toArray()
				);
				
				queryfilters.Append(
					GetFilterDefinitions().toArray()
				);
				
				#endregion
				
				// Filters, selects and aggregates are applied in that order before the query runs.
				foreach(var item in query.filter(queryfilters).select(queryselects).aggregate(queryaggregates).query().items) {
				
					#region Generate processed points
					
					// Items with no underlying data slices produce no point.
					if(item._dataSlices._getLength() <= 0) {
						continue;
					}
					
					var xValue = item.ValuesByName._get(xEncoding._getXDataFieldDefinition()._getFieldName());
					
					// The x scale's existing dimension value for this raw value is reused when one
					// exists.
					var xScaleSliceDimensionValue = xScaleSliceDimensionValues._get(xValue);
					
					if(xScaleSliceDimensionValue == null) {
						xScaleSliceDimensionValue = new DataValue2(xValue, null, null);
					}
					
					var yDimensionValues = new List<IDimensionValue>();
					
					// A missing field gives a null raw value, but a DataValue2 is still appended.
					// This keeps exactly four entries in the order high, low, open, close, which
					// the CandlestickPoint constructor requires.
					var yHighValue = seriesHighEncoding != null ? item.ValuesByName._get(seriesHighEncoding._getFieldName()) : null;
					var yLowValue = seriesLowEncoding != null ? item.ValuesByName._get(seriesLowEncoding._getFieldName()) : null;
					var yOpenValue = seriesOpenEncoding != null ? item.ValuesByName._get(seriesOpenEncoding._getFieldName()) : null;
					var yCloseValue = seriesCloseEncoding != null ? item.ValuesByName._get(seriesCloseEncoding._getFieldName()) : null;
					
					yDimensionValues.Append(new DataValue2(yHighValue, null, null));
					yDimensionValues.Append(new DataValue2(yLowValue, null, null));
					yDimensionValues.Append(new DataValue2(yOpenValue, null, null));
					yDimensionValues.Append(new DataValue2(yCloseValue, null, null));
					
					IGroupingKeyDefinition detailIndex = null;
					// With a detail encoding, the owning slice is looked up by the item's detail
					// key. That lookup can give null when no slice carries the key.
					var value = seriesData._getCartesianSeriesListData().Get(0);
					
					if(detailEncoding != null) {
						detailIndex = new DetailValue(detailEncoding, item.ValuesByName._get(detailEncoding._dataFieldDefinition._getFieldName()));
						value = seriesSlices._get(detailIndex._key());
					}
					
					var pt = new CandlestickPoint(seriesData, item._dataSlices, xScaleSliceDimensionValue, yDimensionValues, detailIndex, stringFormatter, BuildExtendMap(item.ValuesByName), item.ValuesByName);
					
					// A point with no owning slice still goes into the result and into the group's
					// point list.
					if(value != null) {
						value._getCartesianPointsData().Append(pt);	
					}
					
					res.Append(pt);
					seriesData._getCartesianPointsData().Append(pt);
					
					#endregion
				}
			}
		}
		
		return res;
		
		#endregion
	}
}

}
