/*
 * Represents one candlestick point in a Cartesian series. The four prices come from the
 * ICandlestickPoint model. Whether open is below close marks the point as alternate, and that
 * drives both marker style selection and the style builder. getTokenValue dispatches template
 * tokens by group to resolvers that return formatted labels or values, or null. Rendering flushes
 * a DrawableCollection that holds this point. Visibility and hit tests compare the point's outline
 * or rectangle against the plot area and the requested z-level.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract partial class CandlestickPoint2 : GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CartesianPointView<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ICartesianSeriesView, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ICandlestickPoint, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPointStyleBuilder>, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CandleData, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPointView, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPointView2, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IView, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IInterfaceQueryable, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IRenderable, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IHitTestable, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IChartElement3, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IChartElement2, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IHoverable, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IAdornerView, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ISelectionView, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IIdentifiableView, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IConditionalFormattingTarget, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ILegendColorAccessor, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ILegendShapeAccessor, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ILegendSizeAccessor, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ILegendLightnessAccessor, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ILegendBackgroundColorAccessor, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IRuleActionSetter, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IAnimatable, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IAnnotatable, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IAnnotationTarget, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IHitTestable3, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IAnnotationHost, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPlotDefinitionProvider, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IBoundable, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IBoundingRectangleProvider, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IEvaluationContext, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ITokenValueProvider, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IIdentifierResolver, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ITemplateFormatter, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ISwapAxesProvider, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IAxisModeProvider, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IDrawable
    {
        // Readonly collection flushed when the point renders; the constructor places this point in
        // it.
        protected readonly GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DrawableCollection PointRenderer;
        public CandlestickPoint2(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ICartesianSeriesView seriesView, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ICandlestickPoint dataModel, int index) : base(seriesView, dataModel, index)
        {
            // The array length is read from slot 1 of EmbeddedArrays, and this point is stored at
            // the index read from slot 0. The collection is built once per point and kept for the
            // life of the view.
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IDrawable[] drawables = new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IDrawable[GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EmbeddedArrays.GetInt(1)];
            drawables[GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EmbeddedArrays.GetInt(0)] = this;
            this.PointRenderer = new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DrawableCollection(drawables);
        }
        protected override GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPointStyleBuilder CreateColorBuilder() { return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StyledPointViewBuilder<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CandlestickPoint2>(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EmbeddedArrays.GetInt(0) != 0); }
        public GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ICandlestickPoint _getStockValuePointDataModel() { return this.model; }
        // Each price property reads the model on every access, so nothing is cached here. A null
        // result means the price is absent.
        public System.Nullable<double> high { get { return this.model._getHigh(); } }
        public System.Nullable<double> low { get { return this.model._getLow(); } }
        public System.Nullable<double> open { get { return this.model._getOpen(); } }
        public System.Nullable<double> close { get { return this.model._getClose(); } }
        // The flag is ignored. The list always has four entries in the order high, low, open,
        // close, and a missing price stays as a null entry.
        public override System.Collections.Generic.List<System.Nullable<double>> _getYValues(bool flag) { return new System.Collections.Generic.List<System.Nullable<double>>() { this.model._getHigh(), this.model._getLow(), this.model._getOpen(), this.model._getClose() }; }
        // Wraps the largest and smallest of the four prices, passed to NumberWithPrevious in that
        // order. Example: high 12, low 8, open 9, close 11 give 12 and 8. The flag built from slot
        // 0 goes to _getYValues, which ignores it.
        public override GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPreviousValue _getDisplayValue() { System.Collections.Generic.List<System.Nullable<double>> values = this._getYValues(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EmbeddedArrays.GetInt(0) != 0); return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NumberWithPrevious(new System.Nullable<double>(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.MathHelper.max(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.toArray<System.Nullable<double>>(values))), new System.Nullable<double>(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.MathHelper.min(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.toArray<System.Nullable<double>>(values)))); }
        // Both extremum flags are fixed values built from slot 0 and do not depend on this point's
        // prices.
        public override bool isMax { get { return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EmbeddedArrays.GetInt(0) != 0; } }
        public override bool isMin { get { return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EmbeddedArrays.GetInt(0) != 0; } }
        // A point is alternate when both open and close are present and open is strictly lower
        // than close. Open 9 with close 11 is alternate; 11 with 9, or two equal values, are not.
        // When either price is missing, the result is the fixed flag built from slot 0.
        public bool _isAlternate()
        {
            System.Nullable<double> openValue = this.model._getOpen();
            System.Nullable<double> closeValue = this.model._getClose();
            if (!(!openValue.HasValue || !closeValue.HasValue))
            {
                System.Nullable<double> left = openValue;
                System.Nullable<double> right = closeValue;
                return left.GetValueOrDefault() < right.GetValueOrDefault() & (left.HasValue & right.HasValue);
            }
            return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EmbeddedArrays.GetInt(0) != 0;
        }
        // The alternate style replaces the normal one only when the point is alternate and the
        // plot config defines altStyle. Otherwise the normal style is used, even for alternate
        // points.
        private GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IMarkerStyle GetMarkerStyle()
        {
            if (this._isAlternate())
            {
                if (this._getPlotDefinition()._plotConfigOption.altStyle != null)
                {
                    return this._getPlotDefinition()._plotConfigOption.altStyle;
                }
            }
            return this._getPlotDefinition()._plotConfigOption.style;
        }
        // Starts from the marker style chosen by GetMarkerStyle, adjusts alternate points, then
        // merges in the series style option.
        protected override GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DataPointStyleBuilder CreateStyleOption()
        {
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DataPointStyleBuilder style = new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DataPointStyleBuilder(this.GetMarkerStyle());
            if (this._isAlternate())
            {
                // Without altStyle, an alternate point shares the normal style, so the cleared
                // fill is its only difference from a normal point. With altStyle, the background
                // and quadrangle styles are cleared instead.
                if (this._getPlotDefinition()._plotConfigOption.altStyle == null)
                {
                    style.Fill = null;
                }
                else
                {
                    style.backgroundStyle = null;
                    style.quadrangleStyle = null;
                }
            }
            // The merge runs after the alternate adjustments, so it receives the style with those
            // fields already cleared.
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StyleOptionMerger._mergeToInternalDataPointStyleOption(style, this._getSeriesStyleOption());
            return style;
        }
        // Builds this point's evaluation chain in three steps. First comes a token resolver over
        // the given fields and the plot's string formatting. Next comes this point itself. Last
        // comes a format resolver using the text option's format string.
        protected override GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IEvaluationContext __n0b3edbad315b449626d018b2(System.Collections.Generic.List<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IAliasedFieldDefinition> fields)
        {
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.TokenValueResolver tokenResolver = new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.TokenValueResolver(this, fields, this.GetCartesianPlotView()._stringFormatting(), this);
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DefaultFormatResolver formatResolver = new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.DefaultFormatResolver(this._getTextOption().format, this);
            return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChainedValueResolver(tokenResolver, this, formatResolver);
        }
        // Same chain as the method above, except that this point takes the place of the format
        // resolver at the end.
        protected override GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IEvaluationContext __n484a6faa015631815fedf69a(System.Collections.Generic.List<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IAliasedFieldDefinition> fields) { return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChainedValueResolver(new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.TokenValueResolver(this, fields, this.GetCartesianPlotView()._stringFormatting(), this), this, this); }
        // The background shape comes from the default policy of BarBackgroundLayout, laid out for
        // this point.
        protected override GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGraphicsShape CreateBackgroundShape() { return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.BarBackgroundLayout._defaultPolicy._layoutBackground(this); }
        // Only a point whose value lies outside the axes range gets the extra geometric check.
        // Every other point goes straight to the base visibility rule.
        public override bool _isVisible()
        {
            if (this.valueIsOutOfAxesRange)
            {
                // The outline rectangle, not the hit-test rectangle, is what gets compared with
                // the plot area.
                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IRectangle outline = this._getOutlineRectangle();
                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IRectangle plotRect = null;
                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CartesianGroupView groupView = this.GetCartesianGroupView();
                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IAxisView xAxis = groupView._xAxisView();
                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IAxisView yAxis = groupView._yAxisView();
                // The clipping rectangle comes from the y axis when it is a label axis. Failing
                // that, it comes from the x axis when that one is a label axis, and otherwise from
                // the whole Cartesian plot view.
                if (yAxis != null && yAxis is GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ILabelAxisView)
                {
                    plotRect = ((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ILabelAxisView)yAxis)._plotRect();
                }
                else if (xAxis != null && xAxis is GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ILabelAxisView)
                {
                    plotRect = ((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ILabelAxisView)xAxis)._plotRect();
                }
                else
                {
                    plotRect = this.GetCartesianPlotView()._rectangle();
                }
                // An outline that misses the chosen rectangle entirely returns the fixed flag
                // built from slot 0 instead of the base result. An outline that touches the
                // rectangle still defers to the base rule.
                if (!outline.intersectsWith(plotRect))
                {
                    return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EmbeddedArrays.GetInt(0) != 0;
                }
            }
            return base._isVisible();
        }
        // Rendering flushes PointRenderer, whose collection holds this point; Draw is empty and
        // virtual in this class.
        protected override void __nb50c70715eb4c08cb9cacfe3(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IChartRenderer renderer, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IRenderContext context) { this.PointRenderer._flush(renderer, context); }
        public virtual void Draw(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IChartRenderer renderer, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IRenderContext context) { }
        // Returns the fixed flag built from slot 0, regardless of the point's geometry.
        public bool _cutOff() { return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EmbeddedArrays.GetInt(0) != 0; }
        // Only a point on the requested z-level is tested. A point without a rectangle, or whose
        // rectangle does not contain the position, returns null. A hit builds a point view result
        // from the probe position, and an optional predicate can still reject it.
        public override GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IHitTestResult _hitTest(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPoint2 point, int zLevel, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IPredicate<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IHitTestResult> predicate)
        {
            if (this._zLevel != zLevel)
            {
                return null;
            }
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IRectangle rectangle = this._getRectangle();
            if (rectangle != null)
            {
                if (rectangle.contains(point))
                {
                    GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IHitTestResult result = this.CreatePointView(point, null);
                    if (predicate != null)
                    {
                        // A predicate that refuses the result turns a geometric hit into no hit.
                        if (!predicate.predicate(result))
                        {
                            return null;
                        }
                    }
                    return result;
                }
            }
            return null;
        }
        // Each Resolve method handles two keys of its group. One key returns a fixed label looked
        // up from resources and formatted with the plot's string formatting. The other returns the
        // point's own value, or null when that value is missing. Any other key returns null.
        private GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IStringifiable ResolveXToken(string key)
        {
            if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 63518))
            {
                return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 63388), this.GetCartesianPlotView()._stringFormatting());
            }
            if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 61756))
            {
                // A null x value gives null rather than a formatted empty value.
                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue xValue = this._getXValue();
                if (xValue != (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)null)
                {
                    return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue(xValue, this.GetCartesianPlotView()._stringFormatting());
                }
                return null;
            }
            return null;
        }
        private GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IStringifiable ResolveHighToken(string key)
        {
            if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 58645))
            {
                return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 60616), this.GetCartesianPlotView()._stringFormatting());
            }
            if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 62374))
            {
                // Read through the property, which queries the model again; a missing high price
                // yields null.
                System.Nullable<double> value = this.high;
                if (value.HasValue)
                {
                    return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)value, this.GetCartesianPlotView()._stringFormatting());
                }
                return null;
            }
            return null;
        }
        private GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IStringifiable ResolveLowToken(string key)
        {
            if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 60379))
            {
                return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 57403), this.GetCartesianPlotView()._stringFormatting());
            }
            if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 63361))
            {
                // A missing low price yields null, just as for the other prices.
                System.Nullable<double> value = this.low;
                if (value.HasValue)
                {
                    return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)value, this.GetCartesianPlotView()._stringFormatting());
                }
                return null;
            }
            return null;
        }
        // The open and close resolvers are protected while the others are private, so derived
        // classes can call only these two.
        protected GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IStringifiable ResolveOpenToken(string key)
        {
            if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 60838))
            {
                return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 59199), this.GetCartesianPlotView()._stringFormatting());
            }
            if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 63068))
            {
                System.Nullable<double> value = this.open;
                if (value.HasValue)
                {
                    return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)value, this.GetCartesianPlotView()._stringFormatting());
                }
                return null;
            }
            return null;
        }
        protected GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IStringifiable ResolveCloseToken(string key)
        {
            if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 63256))
            {
                return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 58093), this.GetCartesianPlotView()._stringFormatting());
            }
            if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 62525))
            {
                System.Nullable<double> value = this.close;
                if (value.HasValue)
                {
                    return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)value, this.GetCartesianPlotView()._stringFormatting());
                }
                return null;
            }
            return null;
        }
        private GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IStringifiable ResolveValueToken(string key)
        {
            // The y value definition is fetched through the series, group view and group data
            // model before any key is checked. This chain therefore runs even for keys that
            // resolve to nothing.
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IFilterableEncoding valueDefinition = this._getCartesianSeriesView()._getCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition();
            // The label key returns the y value definition's label; a missing definition or a
            // missing label gives null.
            if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 60984))
            {
                if (valueDefinition != null)
                {
                    string label = valueDefinition._getLabel();
                    if (label != null)
                    {
                        return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)label, this.GetCartesianPlotView()._stringFormatting());
                    }
                    return null;
                }
                return null;
            }
            // All four prices are packed, with the plot's string formatting, into one OhlcValue
            // held through the eiu type. It is built fresh on every call that gets past the label
            // key.
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.eiu ohlc = new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.OhlcValue(this.high, this.low, this.open, this.close, this.GetCartesianPlotView()._stringFormatting());
            if (ohlc != null)
            {
                // This key returns a new OhlcValue built from the packed prices, so the caller
                // receives the whole set instead of a single price.
                if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 58820))
                {
                    return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.OhlcValue(ohlc.high, ohlc.low, ohlc.open, ohlc.close, this.GetCartesianPlotView()._stringFormatting());
                }
                // Any other key is treated as a path into the packed value. SlicedPathProvider
                // reads that path from it, and ValueConverter2 turns the result into a ChartValue.
                // A null conversion falls through to the final null.
                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue pathValue = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ValueConverter2.FromObject(new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.SlicedPathProvider(key)._getValue(ohlc));
                if (pathValue != (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)null)
                {
                    return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue(pathValue, this.GetCartesianPlotView()._stringFormatting());
                }
            }
            return null;
        }
        // The label key answers with the x encoding's label only when the encoding is an
        // IIdentifiedEncoding with a non-null label. The other key formats the point's x value, or
        // returns null when it is missing.
        private GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IStringifiable ResolveXEncodingToken(string key)
        {
            if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 59566))
            {
                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EncodingDefinition encoding = this.GetCartesianGroupView()._getCartesianGroupDataModel()._xEncodingDefinition();
                if (encoding is GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IIdentifiedEncoding)
                {
                    string label = ((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IIdentifiedEncoding)encoding)._getLabel();
                    if (label != null)
                    {
                        return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue((GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)label, this.GetCartesianPlotView()._stringFormatting());
                    }
                    return null;
                }
                return null;
            }
            if (key == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 62254))
            {
                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue xValue = this._getXValue();
                if (xValue != (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartValue)null)
                {
                    return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.FormattedValue(xValue, this.GetCartesianPlotView()._stringFormatting());
                }
                return null;
            }
            return null;
        }
        // A null group returns null at once. Each known group name, compared with a looked-up
        // string, goes to its own resolver. Only the x-field resolver receives the index; every
        // other resolver ignores it, and unknown groups return null.
        public override GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IStringifiable getTokenValue(string group, string key, System.Nullable<double> index)
        {
            if (group == null)
            {
                return null;
            }
            if (group == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 58153))
            {
                return this.ResolveXToken(key);
            }
            if (group == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 59791))
            {
                return this.ResolveHighToken(key);
            }
            if (group == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 61114))
            {
                return this.ResolveLowToken(key);
            }
            if (group == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 63413))
            {
                return this.ResolveOpenToken(key);
            }
            if (group == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 63626))
            {
                return this.ResolveCloseToken(key);
            }
            if (group == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 57984))
            {
                return this.ResolveXEncodingToken(key);
            }
            if (group == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 62343))
            {
                return this.ResolveXFieldToken(key, index);
            }
            if (group == GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 62922))
            {
                return this.ResolveValueToken(key);
            }
            return null;
        }
        // Coordinate containment returns the fixed flag built from slot 0, whatever x and y are.
        // _hitTest decides hits through its own rectangle check.
        public override bool _contains(double x, double y) { return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EmbeddedArrays.GetInt(0) != 0; }
    }
}
