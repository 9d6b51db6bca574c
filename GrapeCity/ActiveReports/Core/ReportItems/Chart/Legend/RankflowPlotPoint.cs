/*
 * Builds the drawable points of a rankflow chart. Each RankflowPlotPoint is a rectangle set from
 * outside through _setRect, and its location, visibility, hit testing, shape and adorner corners
 * all come from that rectangle. Drawing goes through _drawShape, which applies the point's
 * computed style and draws the rectangle inset by half the stroke width. Data labels are
 * DataLabelView2 instances: they measure against an optional maximum width, the rankflow layout
 * policy places them, and they turn when an angle is set. StyleComparer decides whether two styles
 * match by also comparing fill and fill opacity.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Core.Rendering.Graphics;
using GrapeCity.ActiveReports.Core.Rendering.Text;
using GrapeCity.ActiveReports.Core.Data.Information;
using GrapeCity.ActiveReports.Core.Data.Location;
using GrapeCity.ActiveReports.Core.Data;
using GrapeCity.ActiveReports.Core.Data.I;
using GrapeCity.ActiveReports.Core.Data.DataEngine;
using GrapeCity.ActiveReports.Core.Data.DataEngine.I;
using GrapeCity.ActiveReports.Core.Data.ExpressionInfo;
using GrapeCity.ActiveReports.Core.Data.ExpressionInfo.I;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Chart.Components.Data;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart.Styles;
using GrapeCity.DataVisualization.Chart.CoreVisual;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    /**仅用于内部实现。不应当在外部代码中直接引用。
     * @internal
     */
    internal class StyleComparer : StrokeRunBuilder<ICurveSeriesShape,NodeView,PointStyleOption> {
        public  StyleComparer(ICurveSeriesShape ownerArg,System.Collections.Generic.List<NodeView> elementArrArg,ItemFactory<NodeView,PointStyleOption> methodsArg) : base(ownerArg,elementArrArg,methodsArg){
            
        }
        /// <summary>
        /// Runs the base comparison first. When both styles exist, their fills must match and so
        /// must their fill opacities. When only one style exists, it matches only if it sets
        /// neither fill nor fill opacity, so it counts the same as having no style. Two null styles
        /// match.
        /// </summary>
        protected override bool HasSameStyle(IStyle2 style1Arg,IStyle2 style2Arg){
            System.Nullable<double> fillOpacity1_1Local=default(System.Nullable<double>),fillOpacity2_1Local=default(System.Nullable<double>);
            if(!base.HasSameStyle(style1Arg,style2Arg)) {
                return false;
            }
            if(style1Arg!=null && style2Arg!=null){
                if(!AreStrokesEqual(style1Arg.fill,style2Arg.fill)){
                    return false;
                }
                fillOpacity1_1Local=style1Arg.fillOpacity;
                fillOpacity2_1Local=style2Arg.fillOpacity;
                // Two unset opacities are equal, but an unset opacity and 0 are not. Both defaults
                // are 0, yet the HasValue flags differ, so the result is false. Opacities of 0.5
                // and 0.5 give true.
                return fillOpacity1_1Local.GetValueOrDefault()==fillOpacity2_1Local.GetValueOrDefault() &fillOpacity1_1Local.HasValue==fillOpacity2_1Local.HasValue;
            }
            if(style1Arg!=null){
                if(style1Arg.fill==null){
                    fillOpacity1_1Local=style1Arg.fillOpacity;
                    return !fillOpacity1_1Local.HasValue;
                }
                return false;
            }
            if(style2Arg!=null){
                if(style2Arg.fill==null){
                    fillOpacity2_1Local=style2Arg.fillOpacity;
                    return !fillOpacity2_1Local.HasValue;
                }
                return false;
            }
            return true;
        }
    }
    /**仅用于内部实现。不应当在外部代码中直接引用。
     * @internal
     */
    internal class DataLabelView2<T0,T1> : DataLabelViewBase2<T0,T1>,IMeasurable2,IRotatableLabelView,ITextLabelView,IView,IInterfaceQueryable,IHitTestable where T0 : NodeView where T1 : TextOption {
        public  DataLabelView2(T0 elementObjArg,ITextContent dataLabelArg,T1 textOptionArg) : base(elementObjArg,dataLabelArg,textOptionArg){
            
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        public ITextView _getTextView(){
            return _textView();
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        public TextOption _getTextOption(){
            return ((TextOption)_textOption);
        }
        protected override GrapeCity.DataVisualization.Options.HAlign GetDefaultHAlign(){
            return (GrapeCity.DataVisualization.Options.HAlign.Center);
        }
        protected override IStyle2 GetDefaultStyle(){
            // Takes the base default style and replaces only its text fill. Every other property
            // stays as the base set it.
            IStyle2 dLabelStyleLocal=base.GetDefaultStyle();
            dLabelStyleLocal.textFill="";
            return dLabelStyleLocal;
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        public override IMeasureResult _measure(IChartRenderer dcArg,ISize availableSizeArg){
            System.Nullable<double> maxWidth1Local=default(System.Nullable<double>);
            T1 opt1Local=default(T1);
            // The caller's size is cloned so that narrowing the width here does not change the
            // caller's object.
            ISize availableSizeLocal=availableSizeArg.clone();
            opt1Local=_textOption;
            maxWidth1Local=opt1Local.maxWidth;
            // With maxWidth set, the width is capped. For example, an available width of 200 with
            // a maxWidth of 80 is measured at 80, while 50 with a maxWidth of 80 stays at 50. With
            // no maxWidth, the base measures at the full available size.
            if(maxWidth1Local.HasValue) {
                availableSizeLocal.width=MathHelper.MinOfTwo(availableSizeLocal.width,maxWidth1Local.Value);
            }
            return base._measure(dcArg,availableSizeLocal);
        }
        protected override void LayoutTextView(IChartRenderer dcArg,IRectangle rectArg,IRenderContext dlaArg){
            System.Nullable<double> rotate1Local=default(System.Nullable<double>);
            T1 opt1Local=default(T1);
            T0 elementLocal=_ownerElement;
            // If the owner is hidden, no layout happens. For a RankflowPlotPoint, that includes
            // the case where it has no rectangle or its rectangle has a zero or negative size.
            if(!elementLocal._isVisible()) {
                return;
            }
            // Measures against a square size built from an embedded constant. This call goes
            // through the _measure override above, so any maxWidth in the text option still
            // narrows it.
            ISize size1Local=_measure(dcArg,GeometryFactory.buildSize(EmbeddedArrays.GetDouble(31),EmbeddedArrays.GetDouble(31))).Size;
            elementLocal=_ownerElement;
            // The layout policy receives the owner's bounding rectangle and the measured size, and
            // positions this label view.
            RankflowLayoutPolicy2._defaultLayoutPolicy._layoutRankflowLableView(dcArg,elementLocal._getBoundingRectangle(),dlaArg,this,size1Local);
            opt1Local=_textOption;
            rotate1Local=opt1Local.angle;
            // The angle is stored in degrees and converted to radians. The text location is then
            // reset to the centre of the text view's rectangle, which is read after the layout
            // call above.
            if(rotate1Local.HasValue) {
                rotate1Local=new System.Nullable<double>(HashHelper._degreeToRadian(rotate1Local.Value));
                _setTextAngle(rotate1Local);
                _setTextLocation(_textView()._getRectangle().center);
            }
        }
    }
    /**仅用于内部实现。不应当在外部代码中直接引用。
     * @internal
     */
    internal class RankflowPlotPoint : ParallelDataPoint<RankflowFlowView,DataPoint3,IPointStyleBuilder>,NodeView,IParallelPointView,IPointView2,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IAdornerView,ISelectionView,IIdentifiableView,IConditionalFormattingTarget,ILegendColorAccessor,ILegendShapeAccessor,ILegendSizeAccessor,ILegendLightnessAccessor,ILegendBackgroundColorAccessor,IRuleActionSetter,IAnimatable,IAnnotatable,IAnnotationTarget,IHitTestable3,IAnnotationHost,IPlotDefinitionProvider,ICurvePointView,IPointCoordinates,IMeasurable,IBoundingRectangleProvider,IShapeView,IRectShape,IShapeDrawer,IStyleProvider {
        /// <summary>
        /// Built on the first _getTextOption call and kept from then on.
        /// </summary>
        private ILabelTemplate _textOptionCache;
        /// <summary>
        /// Built lazily by _getStyle1.
        /// </summary>
        private IStyle2 _pointStyle;
        /// <summary>
        /// Caches the centre of _rect for _getLocation. ResetAdornerLocations clears it.
        /// </summary>
        private IPoint2 _location;
        /// <summary>
        /// Stays null until _setRect is called. While it is null, the geometry members return null
        /// or false and nothing is drawn.
        /// </summary>
        private IRectangle _rect;
        public  RankflowPlotPoint(RankflowFlowView coordObjArg,CategoryValue axisObjArg,DataPoint3 elementInfoArg) : base(coordObjArg,axisObjArg,elementInfoArg){
            // Replaces the point's stored value with the result of ConvertRawValue, so later code
            // sees a nullable number instead of the raw chart value.
            IDimensionValue valueLocal=_getValue();
            valueLocal._updatevalue(ConvertRawValue(valueLocal.rawValue));
            _pointStyle=null;
            _location=null;
        }
        protected override IPointStyleBuilder CreateColorBuilder(){
            return new RankflowPointFactory<RankflowPlotPoint>();
        }
        /// <summary>
        /// Null gives null. A marker type is converted to a number. A special type becomes 1.0 if
        /// it converts to true and 0.0 otherwise. Any other value gives an embedded constant.
        /// </summary>
        private System.Nullable<double> ConvertRawValue(ChartValue vArg){
            if(vArg==null){
                return null;
            }
            if(ValueConverter2.IsMarkerType(vArg)){
                return ValueConverter2.ToNumber(vArg);
            }
            if(ValueConverter2.IsSpecialType(vArg)){
                return (ValueConverter2.ToBool(vArg)?1.0:0.0);
            }
            return EmbeddedArrays.GetDouble(2);
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        public IShapeDrawer _getGraphicsShape(){
            return this;
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        public IRectangle _getRect(){
            return _rect;
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        public void _setRect(IRectangle rArg){
            _rect=rArg;
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        public IStyle2 _getStyle(IRenderContext baseStyleArg){
            // Computes the style from the base render context, then applies this point's own style
            // on top of it.
            IStyle2 plotStyleLocal=_calculateStyle(baseStyleArg);
            ApplyPointStyle(plotStyleLocal);
            return plotStyleLocal;
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        public void _drawShape(IChartRenderer dcArg,IRenderContext baseStyleArg){
            // Without a rectangle nothing is drawn, so calling this before _setRect is a no-op.
            IRectangle rectLocal=_getRect();
            System.Nullable<double> strokeWidthLocal=default(System.Nullable<double>);
            if(rectLocal==null){
                return;
            }
            dcArg.beginTransform();
            // Resets the renderer's style before applying this point's style. The pair sits inside
            // beginTransform and restoreTransform.
            StyleBuilder._clearStyle(dcArg);
            StyleBuilder._applyStyle(dcArg,_getStyle(baseStyleArg));
            strokeWidthLocal=dcArg.strokeWidth;
            // Draws only if the fill is not transparent or the stroke width is positive. An unset
            // stroke width counts as no stroke.
            if(!ColorBuilder._isTransparent(dcArg.fill) || (strokeWidthLocal.GetValueOrDefault()>0.0 &strokeWidthLocal.HasValue)) {
                double widthLocal=HashHelper._toNonNullNumber(dcArg.strokeWidth,0.0);
                // Insets the rectangle by half the stroke width on every side so the stroke stays
                // inside it. For example, left 10, top 20, width 40, height 30 with a stroke of 4
                // draws at 12, 22 with size 36 by 26. An unset width counts as 0 and leaves the
                // rectangle unchanged.
                dcArg.drawRect(rectLocal.left+widthLocal/2.0,rectLocal.top+widthLocal/2.0,rectLocal.width-widthLocal,rectLocal.height-widthLocal,null,null);
            }
            dcArg.restoreTransform();
        }
        /// <summary>
        /// Returns the four corners of the bounding rectangle in this order: top-left, top-right,
        /// bottom-left, bottom-right. It works on a clone, so _rect itself is not changed. A zero
        /// or negative width or height is replaced with 2 before the corners are read.
        /// </summary>
        protected override System.Collections.Generic.List<IPoint2> CreateAdornerLocations(){
            IRectangle rLocal=default(IRectangle);
            System.Collections.Generic.List<IPoint2> resultLocal=new System.Collections.Generic.List<IPoint2>();
            rLocal=_getBoundingRectangle().clone();
            if(rLocal.width<=0.0){
                rLocal.width=2.0;
            }
            if(rLocal.height<=0.0){
                rLocal.height=2.0;
            }
            ArrayExtensions.Append<IPoint2>(resultLocal,new IPoint2[]{GeometryFactory.buildPoint(rLocal.left,rLocal.top)});
            ArrayExtensions.Append<IPoint2>(resultLocal,new IPoint2[]{GeometryFactory.buildPoint(rLocal.right,rLocal.top)});
            ArrayExtensions.Append<IPoint2>(resultLocal,new IPoint2[]{GeometryFactory.buildPoint(rLocal.left,rLocal.bottom)});
            ArrayExtensions.Append<IPoint2>(resultLocal,new IPoint2[]{GeometryFactory.buildPoint(rLocal.right,rLocal.bottom)});
            return resultLocal;
        }
        /// <summary>
        /// Returns the cached centre if there is one. With no rectangle it returns null and caches
        /// nothing. Once cached, the centre does not follow a later _setRect until
        /// ResetAdornerLocations clears it.
        /// </summary>
        public override IPoint2 _getLocation(){
            IRectangle rect1Local=default(IRectangle);
            if(_location!=null) {
                return _location;
            }
            rect1Local=_getRect();
            if(rect1Local==null){
                return null;
            }
            IPoint2 resultLocal=rect1Local.center;
            _location=resultLocal;
            return resultLocal;
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        public override ILabelView _createDataLabelView(DataLabelModel dataLabelArg){
            // Uses DataLabelView2 only when the point has label content and the model is a
            // TextOption. Otherwise the base class creates the view.
            ITextContent dataLabel1Local=_dataLabel();
            if(dataLabel1Local!=null && (object)dataLabelArg is TextOption) {
                return new DataLabelView2<RankflowPlotPoint,TextOption>(this,dataLabel1Local,((TextOption)(object)dataLabelArg));
            }
            return base._createDataLabelView(dataLabelArg);
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        public override bool _isVisible(){
            // Visible only with a rectangle of positive width and height, and only if the base
            // check also passes.
            IRectangle rLocal=_getRect();
            if(rLocal==null) {
                return false;
            }
            if(rLocal.width<=0.0) {
                return false;
            }
            if(rLocal.height<=0.0) {
                return false;
            }
            return base._isVisible();
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        protected override void ResetLayoutData(IChartRenderer dcArg,IRenderContext baseStyleArg){
            // Calls ResetAdornerLocations after the base reset, so the cached location is cleared
            // whenever layout data is reset.
            base.ResetLayoutData(dcArg,baseStyleArg);
            ResetAdornerLocations();
        }
        protected override void ResetAdornerLocations(){
            base.ResetAdornerLocations();
            _location=null;
        }
        protected override void RenderShape(IChartRenderer dcArg,IRenderContext style1Arg){
            // _getGraphicsShape returns this point, so rendering goes through _drawShape.
            _getGraphicsShape()._drawShape(dcArg,style1Arg);
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        public override IHitTestResult _hitTest(IPoint2 locationArg,int viewDepthArg,IPredicate<IHitTestResult> hitTestOptionArg){
            // Only hits at this point's z level count, and only points inside its rectangle.
            if(_zLevel!=viewDepthArg) {
                return null;
            }
            if(!_contains(locationArg.x,locationArg.y)){
                return null;
            }
            // The label layout view gets the first chance to claim the hit. If it finds nothing,
            // the point builds its own result, which the predicate may reject. A null predicate
            // accepts it.
            IPlotLayoutView labelLayoutViewLocal=_pointLayoutListView();
            IHitTestResult hitResultLocal=labelLayoutViewLocal==null?null:labelLayoutViewLocal._hitTest(locationArg,viewDepthArg,hitTestOptionArg);
            if(hitResultLocal!=null){
                return hitResultLocal;
            }
            hitResultLocal=CreateHitTestResult(locationArg,null);
            if(hitTestOptionArg!=null){
                if(!hitTestOptionArg.predicate(hitResultLocal)){
                    return null;
                }
            }
            return hitResultLocal;
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        public IMeasureResult _measure(IChartRenderer dcArg,ISize availableSizeArg){
            // Passes measurement to the point's data label view when that view can measure itself.
            // Otherwise it returns null.
            ILabelView labelViewLocal=_dataLabelView(null);
            if((object)labelViewLocal is IMeasurable2) {
                return ((IMeasurable2)(object)labelViewLocal)._measure(dcArg,availableSizeArg);
            }
            return null;
        }
        public override ILabelTemplate _getTextOption(){
            // On the first call, clones either the label template, when it is a TextOption, or the
            // plot configuration's data label option.
            if(_textOptionCache==null) {
                ILabelTemplate t1Local=GetLabelTemplate();
                if((object)t1Local is TextOption) {
                    _textOptionCache=RankflowOptionCloner._rankflowPlotConfigTextOptionCloneMarker._cloneOf(((TextOption)(object)t1Local));
                }
                else {
                    _textOptionCache=GetPlotConfig()._cloneOfDataLabelOption();
                }
                // An empty style, format and text style are filled in where missing, so readers of
                // the cached option can use these three without null checks.
                if(_textOptionCache.style==null){
                    _textOptionCache.style=new StrictCloneableOption(default(System.Nullable<System.Text.Json.JsonElement>),default(System.Nullable<bool>));
                }
                if(_textOptionCache.format==null){
                    _textOptionCache.format=new NamedValueOption(default(System.Nullable<System.Text.Json.JsonElement>),default(System.Nullable<bool>));
                }
                if(_textOptionCache.textStyle==null){
                    _textOptionCache.textStyle=new TextStyleOption2(default(System.Nullable<System.Text.Json.JsonElement>),default(System.Nullable<bool>));
                }
            }
            return _textOptionCache;
        }
        /// <summary>
        /// Describes the point as an unrotated rectangle centred on _rect, with the same width and
        /// height. It is null when there is no rectangle.
        /// </summary>
        public override IShape _shape(){
            IRectangle rLocal=_getRect();
            if(rLocal==null){
                return null;
            }
            return new RotatedRectangle(rLocal.center.x,rLocal.center.y,rLocal.width,rLocal.height,0.0);
        }
        public IRectangle _getBoundingRectangle(){
            IRectangle rectLocal=_getRect();
            if(rectLocal==null){
                return null;
            }
            // Returns a clone so callers such as CreateAdornerLocations can resize it without
            // touching _rect.
            return rectLocal.clone();
        }
        /**仅用于内部实现。不应当在外部代码中直接引用。
         * @internal
         */
        public IStyle2 _getStyle1(){
            // Built once from an empty style overlaid with the point's internal style. Later
            // changes to the internal style are not reflected.
            if(_pointStyle==null){
                _pointStyle=StyleBuilder._buildStyle(default(System.Nullable<double>),null,default(System.Nullable<double>),null,default(System.Nullable<double>),null,default(System.Nullable<bool>));
                ChartStyleConverter._applyDataPointStyleOption(_pointStyle,_internalStyle());
            }
            return _pointStyle;
        }
        public System.Nullable<double> _getX(){
            // Both coordinates come from the cached centre, so they are null until a rectangle is
            // set.
            IPoint2 locationLocal=_getLocation();
            if(locationLocal==null){
                return null;
            }
            return locationLocal.x;
        }
        public System.Nullable<double> _getY(){
            IPoint2 locationLocal=_getLocation();
            if(locationLocal==null){
                return null;
            }
            return locationLocal.y;
        }
        public override bool _contains(double xArg,double yArg){
            IPoint2 pLocal=GeometryFactory.buildPoint(xArg,yArg);
            // A point that has no rectangle contains nothing, so hit testing returns null for it.
            IRectangle rectLocal=_getRect();
            if(rectLocal==null){
                return false;
            }
            return rectLocal.contains(pLocal);
        }
    }
    /**仅用于内部实现。不应当在外部代码中直接引用。
     * @internal
     */
    internal class RankflowPointFactory<T0> : SymbolPointCaster<T0> where T0 : NodeView,ISeriesStyleProvider {
        /// <summary>
        /// Adds nothing to SymbolPointCaster except fixing the base constructor argument to false.
        /// RankflowPlotPoint.CreateColorBuilder returns a new instance on each call.
        /// </summary>
        public  RankflowPointFactory() : base(false){
            
        }
    }
}
