/*
 * Builds a range legend: it scans the points for the minimum and maximum aggregate value, skipping
 * null and NaN, then splits that span into ranges. Ranges come from custom legend ranges,
 * bin-field steps or computed ticks, in that priority. Each point is then filed under the key of
 * the first range containing it in legendDataSource._dataPointKeysMap. ApplyLayout numbers sizes
 * for size legends before sorting, then colors items for color legends, then calls ApplyAdopter.
 */
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  internal class RangeLegendBuilder : SortedLegendBase<ColorPlotLegendItem, IAggregateFieldLegendEncoding> {
    public RangeLegendBuilder( ColorPlotLegendItem model, IAggregateFieldLegendEncoding encoding )
     : base( model, encoding ) {
    }
    private double? GetAggregateValue( IPointView2 dataPoint ,IAggregateFieldLegendEncoding stepLegendEncoding ) {

      return (double?)dataPoint._getAggregateValue( stepLegendEncoding._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), 
      stepLegendEncoding._getAggregateFieldLegendEncodingDefinition()._aggregate );
    }
    protected override void PrepareLayout( IChartPlot theme) {

      PluginRegistry pluginCollection = default;
      List<IPointView2> dataPoints;
      double? finalMin = null;
      double? finalMax = null;

      List<IPlugin> dataPointsPluginDefinitions = theme._getDefinition()._plotAreaOption.plugins;
      pluginCollection = theme._getDefinition()._pluginCollection;
      dataPoints = DataPointsPolicyBuilders._defaultBuildInLegendDataPointsPolicyBuilders()._dataPointsPolicy( legendDataSource, dataPointsPluginDefinitions, pluginCollection )._getPointViews( theme, legendDataSource );

      foreach( var dataPoint in dataPoints ) {
        double? value = this.GetAggregateValue( dataPoint, plotDefinition );

        // Null and NaN aggregates are ignored for the span. For example, values 5, NaN, 2 and 9
        // give min 2 and max 9.
        if( value != null && !NumberUtil.isNaN( value ) ) {
          if( finalMin == null || NumberUtil.isNaN( finalMin ) || finalMin > value ) {
            finalMin = value;
          }

          if( finalMax == null || NumberUtil.isNaN( finalMax ) || finalMax < value ) {
            finalMax = value;
          }
        }
      }

      // With no valid value, BuildRanges returns an empty list, so the second pass assigns
      // nothing.
      var ranges = this.BuildRanges( finalMin, finalMax );

      foreach( var dataPoint in dataPoints ) {

        double? value = this.GetAggregateValue( dataPoint, plotDefinition );
        if( value != null && !NumberUtil.isNaN( value ) ) {
          for( int i = 0; i < ranges.Count; i++ ) {
            ItemizedRangeLegendItem range = ranges[i];
            if( range.start <= value ) {
              // Ranges are half-open [start, End), except the last, which includes End so that a
              // value equal to max is kept. With [0,10) and [10,20], the value 10 and the value 20
              // both land in the second range.
              if( (i == ranges.Count - 1 && value <= range.End) || value < range.End ) {
                ChartValue dataPointKey = range._dataPointKey();
                List<IPointView2> dpViews = legendDataSource._dataPointKeysMap._get( dataPointKey );
                if( dpViews == null ) {
                  dpViews = new List<IPointView2>();
                  legendDataSource._dataPointKeysMap._set( dataPointKey, dpViews );
                }
                dpViews.Append( dataPoint );
                // The break files each point under one range only, the first that contains it.
                break;
              }
            }
          }
        }
      }

      legendDataSource.__items.Append( ranges.toArray() );
    }
    protected override void ApplyLayout( IChartPlot theme ) {

      // Sizes are numbered before SortLegendItems, so they follow build order, which is ascending
      // by range, rather than the sorted order.
      if( this.legendDataSource._isType( LegendType.size ) ) {
        this.__resetModelSizes();
      }

      this.SortLegendItems();

      if( this.legendDataSource._isType( LegendType.color ) ) {
        this.__updateModelItemSize( theme );
      }

      this.ApplyAdopter( theme );
    }

    private List<ItemizedRangeLegendItem> BuildRanges( double? min, double? max ) {
      ILegendOptions legendOption = this.legendDataSource._getLegendOption();

      if( min == null || max == null ) {
        return new List<ItemizedRangeLegendItem>();
      }

      // Both are already known non-null here, so the 0 default is not reached.
      double minValue = min._toNonNullNumber( 0 );
      double maxValue = max._toNonNullNumber( 0 );

      if( legendOption != null ) {
        // Configured legend ranges take priority over bin steps and ticks.
        if( legendOption.ranges != null && legendOption.ranges.Count > 0 ) {
          return this.BuildCustomRanges( minValue, maxValue, legendOption.ranges );
        }
      }

      if( this.plotDefinition is IAggregateBinFieldLegendEncoding aggregateBinFieldLegendEncoding ) {
        // Bin fields supply their own step boundaries across [min, max].
        List<double> steps = aggregateBinFieldLegendEncoding._getAggregateBinFieldLegendEncodingDefinition()._getBinFieldDefinition()._dataField.toSteps( minValue, maxValue );

        return this.BuildStepRanges( minValue, maxValue, steps );
      }

      return this.BuildTickRanges( minValue, maxValue );
    }

    /// <summary>
    /// Sorts the custom ranges by ascending Offset with null offsets last; each Offset is the upper
    /// bound of a range that starts where the previous one ended. For example, with min 0, max 100
    /// and offsets 30, 150, 200, the ranges are [0,30] and [30,150], and 200 is skipped because the
    /// start, 150, already exceeds max.
    /// </summary>
    private List<ItemizedRangeLegendItem> BuildCustomRanges( double min, double max, List<ILegendRange> ranges ) {
      List<ItemizedRangeLegendItem> myModelRanges = new List<ItemizedRangeLegendItem>();
      var orderedRanges = ranges.concat( new List<ILegendRange>() )
                                .filter( r => r != null ).SortWith( ( ra, rb ) => {
                                  if( ra.Offset == null )
                                    return 1;

                                  if( rb.Offset == null )
                                    return -1;

                                  if( ra.Offset > rb.Offset )
                                    return 1;

                                  if( ra.Offset < rb.Offset )
                                    return -1;

                                  return 0;
                                } );


      double nextFrom = min;
      // colorIndex is pre-incremented on each creation, so indexes run 1, 2, 3 in order.
      double colorIndex = 0;

      foreach( var currentModelRange in orderedRanges ) {


        var currentRangeTo = currentModelRange.Offset;
        if( currentRangeTo != null ) {
          // Offsets at or below min would give empty or inverted ranges and are skipped.
          if( currentRangeTo <= min || nextFrom > max ) {
            continue;
          }

          myModelRanges.Append( CreateRange( currentModelRange.title, nextFrom, currentRangeTo.Value, ++colorIndex ) );
          nextFrom = currentRangeTo.Value;
        }
        else {
          // A null offset closes the span up to max. If the start has already reached max, it only
          // adds an entry while none exist, which happens when min equals max and yields [min,
          // max].
          if( nextFrom < max ) {
            myModelRanges.Append( CreateRange( currentModelRange.title, nextFrom, max, ++colorIndex ) );
            nextFrom = max;
          }
          else {
            if( myModelRanges.Count != 0 ) {
              break;
            }

            myModelRanges.Append( CreateRange( currentModelRange.title, nextFrom, max, ++colorIndex ) );
            nextFrom = max;
          }
        }
      }

      // Any span left after the custom offsets becomes an untitled final range. For example,
      // offsets 30 and 60 with max 100 add [60,100].
      if( nextFrom < max ) {//Last range
        myModelRanges.Append( CreateRange( null, nextFrom, max, ++colorIndex ) );
      }
      return myModelRanges;
    }
    /// <summary>
    /// Starts at the smaller of min and the first step; steps not above the current start are
    /// skipped. For example, min 3, max 25 and steps 0, 10, 20 give [0,10], [10,20] and [20,25].
    /// </summary>
    private List<ItemizedRangeLegendItem> BuildStepRanges( double min, double max, List<double> steps ) {
      List<ItemizedRangeLegendItem> ranges = new List<ItemizedRangeLegendItem>();

      double currMin = MathHelper.Min( min, steps.Get( 0 ) );
      double colorIndex = 0;
      foreach( double step in steps ) {
        if( step > currMin ) {
          ranges.Append( CreateRange( null, currMin, step, ++colorIndex ) );
          currMin = step;
        }
      }
      if( currMin < max ) {
        ranges.Append( CreateRange( null, currMin, max, ++colorIndex ) );
      }
      return ranges;
    }

    private List<ItemizedRangeLegendItem> BuildTickRanges( double min, double max ) {
      List<ItemizedRangeLegendItem> ranges = new List<ItemizedRangeLegendItem>();
      // Consecutive ticks form the ranges: ticks 0, 5 and 10 give [0,5] and [5,10]. A single tick
      // gives one zero-width range.
      List<double> steps = new TickCalculator( min, max, 32 )._ticks();
      if( steps.Count <= 0 ) {
        return ranges;
      }
      double colorIndex = 0;
      if( steps.Count <= 1 ) {
        ranges.Append( CreateRange( null, steps[0], steps[0], ++colorIndex ) );
      }
      else {
        for( int i = 0 ; i < steps.Count ; i++ ) {
          double step = steps[i];
          if( i == 0 ) {
            min = step;
          }
          else {
            ranges.Append( CreateRange( null, min, step, ++colorIndex ) );
            min = step;
          }
        }
      }
      return ranges;
    }

    private ItemizedRangeLegendItem CreateRange( string titleString, double from, double to, double index ) {
      IValueFormatter format = FormatBuilders._defaultBuildInstringFormatBuilders()
                                           ._stringFormating( null, this.plotDefinition._pluginCollection );
      // An explicit title is kept. Otherwise both ends are formatted with the field's format and
      // joined with " - ". Without a formatter, from 0 to 10 gives "0 - 10".
      if( titleString == null ) { //If legend title explicitly set, use it instead
        if( format != null ) {
          titleString = format.format( this.plotDefinition._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._format, DataValueConverter._fromNumberOrNull( from ), null ) + " - " + format.format( this.plotDefinition._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._format, DataValueConverter._fromNumberOrNull( to ), null );
        }
        else {
          titleString = from.toString() + " - " + to.toString();
        }
      }

      return new ItemizedRangeLegendItem( this.legendDataSource, titleString, from, to, index, format );
    }
    private void __resetModelSizes() {
      for( int i = 0 ; i < legendDataSource.__items.Count ; i++ ) {
        // Sizes run from 1 to n by position, so the first item gets 1.
        legendDataSource.__items[i].Size = ( i + 1 );
      }
    }
    /// <summary>
    /// Unlike the discrete builder, every item takes the next iterator color, with no
    /// value-specific lookup.
    /// </summary>
    private void __updateModelItemSize( IChartPlot theme ) {
      foreach( var item in legendDataSource.__items ) {
        item._updateColor( this.__resolveColor( theme ) );
      }
    }

    private IColor __resolveColor( IChartPlot theme ) {
      return this.GetColorIterator( theme )._next( true );
    }
  }
}
