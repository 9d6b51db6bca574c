/*
 * Builds a discrete legend with one entry for each distinct aggregate value of the encoding's
 * field. PrepareLayout gets point views from the default legend data-points policy and computes
 * each non-empty point's aggregate key. It groups points under that key in
 * legendDataSource._dataPointKeysMap, and creates a formatted ItemizedValuePointLegendItem the
 * first time a key appears. ApplyLayout sorts the items, then gives them colors or symbol shapes
 * according to the legend type, and finally calls ApplyAdopter. Value-specific definitions take
 * priority; otherwise the next entry from a shared iterator is used, and the symbol cursor is
 * cached on legendDataSource.
 */
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  internal class DiscreteLegendBuilder : SortedLegendBase<SymbolIteratorLegendItem, IAggregateFieldLegendEncoding> {
    public DiscreteLegendBuilder( SymbolIteratorLegendItem model, IAggregateFieldLegendEncoding encoding )
     : base( model, encoding ) {
    }
    /// <summary>
    /// The aggregate of the encoding field, using the encoding's own aggregate kind, serves both as
    /// the grouping key and as the item's value.
    /// </summary>
    protected ChartValue ComputeAggregateKey( IPointView2 dataPoint ,IAggregateFieldLegendEncoding categoricalLegendEncoding ) {

      return dataPoint._getAggregateValue( categoricalLegendEncoding._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), categoricalLegendEncoding._getAggregateFieldLegendEncodingDefinition()._aggregate );
    }
    protected override void PrepareLayout( IChartPlot theme) {
      List<IPlugin> pluginNVs = theme._getDefinition()._plotAreaOption.plugins;
      PluginRegistry pluginCollection = theme._getDefinition()._pluginCollection;
      // Points come from the default legend policy, which is given the plot-area plugins and the
      // plugin registry.
      var dataPoints = DataPointsPolicyBuilders._defaultBuildInLegendDataPointsPolicyBuilders()._dataPointsPolicy( this.legendDataSource, pluginNVs, pluginCollection )._getPointViews( theme, this.legendDataSource );
      // The formatter may be null; labels then fall back to value.toString().
      IValueFormatter stringFormat = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating( null, theme._getDefinition()._pluginCollection );
      List<ItemizedValuePointLegendItem> categories = new List<ItemizedValuePointLegendItem>();

      foreach( var dataPoint in dataPoints ) {
        if( !dataPoint._isEmptyModel() ) {
          ChartValue value = this.ComputeAggregateKey( dataPoint, this.plotDefinition );
          List<IPointView2> dps = this.legendDataSource._dataPointKeysMap._get( value );

          // A null list means the key has not been seen yet. The list is registered in the map
          // before the point is appended, so later points with an equal key reuse it. Only this
          // branch creates a legend item, which yields one item per distinct key.
          if( dps == null ) {
            dps = new List<IPointView2>();
            this.legendDataSource._dataPointKeysMap._set( value, dps );

            var label = stringFormat != null ? stringFormat.format( this.plotDefinition._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._format, value, null ) : value.toString();
            var category = new ItemizedValuePointLegendItem( this.legendDataSource, label, value, value, stringFormat );
            categories.Append( category );
          }

          dps.Append( dataPoint );
        }
      }

      this.legendDataSource.__items.Append( categories.toArray() );
    }
    protected override void ApplyLayout( IChartPlot theme ) {
      this.SortLegendItems();

      // Color and backgroundColor legends get colors, shape legends get shapes, and any other type
      // gets neither before the adopter runs.
      if( (this.legendDataSource._isType( LegendType.color ) || this.legendDataSource._isType( LegendType.backgroundColor )) ) {
        this.__updateModelItemSize( theme );
      }
      else if( this.legendDataSource._isType( LegendType.shape ) ) { //Shape base
        this.__updateModelShapeSize();
      }

      this.ApplyAdopter( theme );
    }

    private void __updateModelItemSize( IChartPlot theme ) {
      foreach( ItemizedValuePointLegendItem item in this.legendDataSource.__items ) {
        // A color tied to this item's key wins. Otherwise the theme's color iterator supplies the
        // next color, so fallback colors follow the sorted item order.
        IColor color = this.GetValueColorProvider()._colorWithValue( item.Key );
        if( color != null ) {
          item._updateColor( color );
        }
        else {
          item._updateColor( this.__resolveColor( theme ) );
        }
      }
    }

    private IColor __resolveColor( IChartPlot theme ) {
      return this.GetColorIterator( theme )._next( true );
    }

    private void __updateModelShapeSize() {
      foreach( ItemizedValuePointLegendItem category in this.legendDataSource.__items ) {
        // A symbol definition matching the key wins; otherwise the shared symbol cursor supplies
        // the next shape in order.
        ISymbolDefinition symbolDefinition = SymbolDefinitionGetPolicy.defaultSymbolDefinitionGetPolicy().getSymbolDefinitionWithValue( this.plotDefinition._getPlotDefinition()._getSymbolDefinitionProviderList(), category.Key );
        if( symbolDefinition != null ) {
          category._shape = symbolDefinition.Type;
        }
        else {
          category._shape = this.__resolveShapeType();
        }
      }

      // Resetting after the loop makes the next layout pass start again from the first symbol.
      this.__resetSymbolIterator();
    }
    private string __resolveShapeType() {

      return this.__resolveSymbolIterator().next( true ).Type;
    }
    private void __resetSymbolIterator() {

      this.__resolveSymbolIterator().reset();
    }

    /// <summary>
    /// Lazily builds a cursor over the first provider that has at least one symbol definition and
    /// caches it on legendDataSource. If no provider has definitions, it stays null.
    /// </summary>
    private ISymbolDefinitionEnumerator __resolveSymbolIterator() {
      if( this.legendDataSource.__symbolDefinitionIterator == null ) {
        foreach( var symbolDefinitionProvides in this.plotDefinition._getPlotDefinition()._getSymbolDefinitionProviderList() ) {
          if( symbolDefinitionProvides.symbolDefinitions.Count > 0 ) {

            this.legendDataSource.__symbolDefinitionIterator = new SymbolDefinitionCursor( symbolDefinitionProvides );
            break;
          }
        }
      }

      return this.legendDataSource.__symbolDefinitionIterator;
    }
  }
}
