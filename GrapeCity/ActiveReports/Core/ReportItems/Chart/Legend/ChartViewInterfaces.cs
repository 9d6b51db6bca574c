/*
 * Declares the internal contracts shared by chart coordinate systems, plot, group, series and
 * point views, overlay and annotation views, shape state objects, and the data models behind them.
 * CartesianXyDefinition is the only class; everything else is an interface or delegate, so no
 * behaviour lives here. Views and models hold references in both directions. A plot view traverses
 * group views, which traverse series views, and each of these can return its parent or its data
 * model, so code can walk the graph from either end. The traversal methods take a callback plus a
 * generic context constrained to IHitItem, which is passed alongside each visited item.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Joins the coordinate-system, layout, hit-test and axis-traversal contracts and adds two
    /// operations: attaching an axis view for an axis and plot-definition pair, and rendering the
    /// whole Cartesian system. This _attachAxisView has two parameters, while
    /// ICartesianCoordinateSystemView declares a three-parameter overload. A class implementing
    /// both interfaces must therefore supply both signatures.
    /// </summary>
    internal interface ICartesianSystemContainer:ICoordinateSystemView,IView,IInterfaceQueryable,ICoordinateSystemLayout,IHitTestable,IIdentifiableView,ILayoutable,IDisposableResource,IChartElement2,IDataSourceLoader,IAxisViewTraverser
    {
        IAxisView _attachAxisView(IAxis2 axis,IPlotDefinition plotDefinition);
        /// <summary>
        /// Both the renderer and the render context come from the caller, so the view keeps no
        /// rendering target of its own across calls.
        /// </summary>
        void _renderCartesianSystem(IChartRenderer renderer,IRenderContext context);
    }
    /// <summary>
    /// ICartesianSystemRenderable and ICartesianSystemRendering list the same base interfaces and
    /// the same single method, but C# treats them as distinct types. An object typed as one is not
    /// assignable to the other unless its class implements both.
    /// </summary>
    internal interface ICartesianSystemRenderable:IPlotListView,IView,IInterfaceQueryable,ICoordinateSystemLayout,IHitTestable,IScrollableView,IBoundable,ILayoutable
    {
        void _renderCartesianSystem(IChartRenderer renderer,IRenderContext context);
    }
    /// <summary>
    /// Extends the Cartesian coordinate-system view with a layout-type string and separate visits
    /// over horizontal and vertical label axis views.
    /// </summary>
    internal interface ICartesianAxesTraversal:ICartesianCoordinateSystemView,ICoordinateSystemView,IView,IInterfaceQueryable,ICoordinateSystemLayout,IHitTestable,IIdentifiableView,ILayoutable,IDisposableResource,IChartElement2,IDataSourceLoader,IAxisViewTraverser
    {
        string _getLayoutType();
        /// <summary>
        /// Each horizontal ILabelAxisView is handed to the handler together with the context
        /// supplied here. Because TContext is constrained to IHitItem, plain values such as an int
        /// or a string cannot serve as context; a wrapper such as IValueHolder or ILayoutIndexed
        /// can.
        /// </summary>
        void _traverseHorizontalAxisView<TContext>(Handler2<ILabelAxisView,TContext> handler,TContext context)where TContext:IHitItem;
        /// <summary>
        /// Same callback and context types as the horizontal visit, so one handler instance can be
        /// passed to both methods.
        /// </summary>
        void _traverseVerticalAxisView<TContext>(Handler2<ILabelAxisView,TContext> handler,TContext context)where TContext:IHitItem;
    }
    /// <summary>
    /// Concrete definition type that adds nothing to ChartElementBase3 except the _type constant.
    /// </summary>
    internal class CartesianXyDefinition:ChartElementBase3
    {
        /// <summary>
        /// As a const, the value is substituted at compile time wherever _type is referenced; it is
        /// not a per-instance field.
        /// </summary>
        public const string _type="CartesianXy";
    }
    /// <summary>
    /// Main Cartesian coordinate-system contract. It exposes horizontal and vertical axis views
    /// both as lists and as IViewCollection objects, reports scrollability per direction and
    /// overall, and carries a settable BarClusterTracker. ICartesianAxesTraversal and
    /// IPolarAxesTraversal both derive from it.
    /// </summary>
    internal interface ICartesianCoordinateSystemView:ICoordinateSystemView,IView,IInterfaceQueryable,ICoordinateSystemLayout,IHitTestable,IIdentifiableView,ILayoutable,IDisposableResource,IChartElement2,IDataSourceLoader,IAxisViewTraverser
    {
        System.Collections.Generic.List<IAxisView> _getHorizontalAxisViews();
        System.Collections.Generic.List<IAxisView> _getVerticalAxisViews();
        ISizedElement _innerMinSize();
        bool _horizontalCanScroll();
        bool _verticalCanScroll();
        /// <summary>
        /// _canScroll is declared separately from the two directional checks, so the interface does
        /// not tie its result to theirs; an implementation decides how they relate.
        /// </summary>
        bool _canScroll();
        /// <summary>
        /// Read-write, so code outside the view can replace the tracker after construction.
        /// </summary>
        BarClusterTracker _barExtension{get;set;}
        void _renderCartesianSystem(IChartRenderer renderer,IRenderContext context);
        /// <summary>
        /// horizontal defaults to null when omitted. That gives three cases, true, false or no
        /// direction, and the implementation must resolve the null case itself.
        /// </summary>
        IAxisView _attachAxisView(IAxis2 axis,IPlotDefinition plotDefinition,System.Nullable<bool> horizontal=default);
        IViewCollection _horizontalAxesView();
        IViewCollection _verticalAxesView();
    }
    internal interface ICartesianSystemRendering:IPlotListView,IView,IInterfaceQueryable,ICoordinateSystemLayout,IHitTestable,IScrollableView,IBoundable,ILayoutable
    {
        void _renderCartesianSystem(IChartRenderer renderer,IRenderContext context);
    }
    /// <summary>
    /// Its traversals visit IRadialAxisView items, yet it derives from
    /// ICartesianCoordinateSystemView. Every implementer must therefore also supply the horizontal
    /// and vertical axis lists, scroll checks and render method declared there.
    /// </summary>
    internal interface IPolarAxesTraversal:ICartesianCoordinateSystemView,ICoordinateSystemView,IView,IInterfaceQueryable,ICoordinateSystemLayout,IHitTestable,IIdentifiableView,ILayoutable,IDisposableResource,IChartElement2,IDataSourceLoader,IAxisViewTraverser
    {
        /// <summary>
        /// The ray and circle visits share one callback signature, mirroring the horizontal and
        /// vertical pair on ICartesianAxesTraversal.
        /// </summary>
        void _traverseRayAxisView<TContext>(Handler2<IRadialAxisView,TContext> handler,TContext context)where TContext:IHitItem;
        void _traverseCircleAxisView<TContext>(Handler2<IRadialAxisView,TContext> handler,TContext context)where TContext:IHitItem;
    }
    /// <summary>
    /// First stage of a two-stage label layout. _buildDataLabelLayout produces an
    /// IDataLabelLayoutList for one plot view, and that list's _layoutDataLabelViewList then
    /// positions the label views with a renderer and context.
    /// </summary>
    internal interface IDataLabelLayoutProvider:IInterfaceQueryable
    {
        IDataLabelLayoutList _buildDataLabelLayout(IPlotView plotView);
    }
    /// <summary>
    /// isValidPosition answers yes or no for one pie label against its PieLabelInfo and returns no
    /// alternative position. Any search for another position therefore happens in the caller.
    /// </summary>
    internal interface IPositionValidator
    {
        bool isValidPosition(PieChartLabel label,PieLabelInfo info);
    }
    internal interface IDataLabelLayoutList
    {
        /// <summary>
        /// The label views arrive as a plain List, so the layout works on the caller's list rather
        /// than one stored in the layout object.
        /// </summary>
        void _layoutDataLabelViewList(IChartRenderer renderer,System.Collections.Generic.List<ILabelView> labelViews,IRenderContext context);
    }
    /// <summary>
    /// Takes the same three arguments as IDataLabelLayoutList._layoutDataLabelViewList but names
    /// the step _render. The two interfaces are unrelated types.
    /// </summary>
    internal interface IRenderableList
    {
        void _render(IChartRenderer renderer,System.Collections.Generic.List<ILabelView> labelViews,IRenderContext context);
    }
    /// <summary>
    /// Pie-slice label view. Angle and offset are nullable, so callers must handle a slice that has
    /// neither yet. Position is set as a plain double and can never be null.
    /// </summary>
    internal interface IPieSliceView:ILabelView,IView,IInterfaceQueryable,IRotatableLabelView,ITextLabelView,IHitTestable,IChartElement3,IChartElement2
    {
        System.Nullable<double> _getAngle();
        void _setPosition(double position);
        IRectangle _rectangle();
        System.Nullable<double> _getOffset();
        void _setOffset(System.Nullable<double> offset);
        bool _offsety(double offset,bool flag);
    }
    /// <summary>
    /// Adds nullable inner width and height setters and nullable width and height getters to a
    /// point-container annotation view. Null is a valid argument to both setters, and callers must
    /// expect null back from both getters.
    /// </summary>
    internal interface IScalableView:IPointContainerView,LineAnnotationView,IAnnotationOverlayModel,IOverlayView3,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter,ItemView
    {
        void _setInnerWidth(System.Nullable<double> width);
        void _setInnerHeight(System.Nullable<double> height);
        System.Nullable<double> _getWidth();
        System.Nullable<double> _getHeight();
    }
    /// <summary>
    /// Annotation view bound to a point. _bindPointView takes an IPointView, _bindCoordinateValue
    /// takes a raw IPoint, and _coordinateValue returns an IPoint. Through LineAnnotationView it
    /// also exposes X and Y lists.
    /// </summary>
    internal interface IPointContainerView:LineAnnotationView,IAnnotationOverlayModel,IOverlayView3,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter,ItemView
    {
        IPoint _coordinateValue();
        void _bindPointView(IPointView pointView);
        void _bindCoordinateValue(IPoint coordinate);
    }
    /// <summary>
    /// Point-container annotation that also implements ILayoutPolicy and exposes its
    /// IRectangleBoxTextSymbolAnnotation.
    /// </summary>
    internal interface IRectangleTextAnnotationView:IPointContainerView,LineAnnotationView,IAnnotationOverlayModel,IOverlayView3,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter,ItemView,ILayoutPolicy
    {
        IRectangleBoxTextSymbolAnnotation _rectangleBoxTextSymbolAnnotation();
    }
    /// <summary>
    /// Named group of rectangle text annotations. _attach takes an IRectangleTextAnnotationView and
    /// _getGroupedViews returns a list of the same type. The group also reports an
    /// AttachmentAgentRegistry, a TextAnnotation and a parent IView.
    /// </summary>
    internal interface IAnnotationGroupView:IPointContainerView,LineAnnotationView,IAnnotationOverlayModel,IOverlayView3,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter,ItemView
    {
        string _groupName();
        AttachmentAgentRegistry _hostAttachmentManager();
        TextAnnotation _positionTextAnnotation();
        void _attach(IRectangleTextAnnotationView view);
        System.Collections.Generic.List<IRectangleTextAnnotationView> _getGroupedViews();
        IView _getParentView();
    }
    /// <summary>
    /// Overlay-side view that only adds a group name. No member references IAnnotationGroupView
    /// directly; the only shared piece is a string group name.
    /// </summary>
    internal interface IGroupedAnnotationView:AnnotationOverlayHost,IAnnotationOverlayView,IOverlayItemView,IView,IInterfaceQueryable,IPlotAddition,IRenderable,IHitTestable,IChartElement3,IChartElement2,ICoordinateSystemLayout,IIdentifiableView,IOverlayView
    {
        string _getGroupName();
    }
    /// <summary>
    /// Holds a settable Content of any type implementing IOverlayView3. Deriving from IHitItem lets
    /// it be passed as the TContext of the traversal methods here.
    /// </summary>
    internal interface IContentHolder<TView>:IHitItem where TView : IOverlayView3
    {
        TView Content{get;set;}
    }
    /// <summary>
    /// Declares Xs and Ys with the same signatures as LineAnnotationView, but the two interfaces
    /// are unrelated. A class implementing both satisfies them with one pair of public methods.
    /// </summary>
    internal interface IPolyline:IInterfaceQueryable
    {
        System.Collections.Generic.List<double> Xs();
        System.Collections.Generic.List<double> Ys();
    }
    /// <summary>
    /// Root of the annotation chain here. IPointContainerView derives from it, and IScalableView,
    /// IRectangleTextAnnotationView and IAnnotationGroupView derive from IPointContainerView, so
    /// all of them inherit these coordinate lists.
    /// </summary>
    internal interface LineAnnotationView:IAnnotationOverlayModel,IOverlayView3,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter,ItemView
    {
        System.Collections.Generic.List<double> Xs();
        System.Collections.Generic.List<double> Ys();
    }
    /// <summary>
    /// Overlay view whose only addition is a single IStyle2 for its bar line.
    /// </summary>
    internal interface IBarLineStyleView:IOverlayView,IOverlayItemView,IView,IInterfaceQueryable,IPlotAddition,IRenderable,IHitTestable,IChartElement3,IChartElement2,ICoordinateSystemLayout,IIdentifiableView
    {
        IStyle2 _getBarLineStyle();
    }
    /// <summary>
    /// Group of IErrorBarPointView items, derived from no other interface. _createOrUpdateItems
    /// takes an IVariabilityCalculator, _itemViews returns the items, and _range maps a list of
    /// item views to nullable doubles whose entries may be null.
    /// </summary>
    internal interface IOverlayGroupView
    {
        System.Collections.Generic.List<IErrorBarPointView> _itemViews();
        void _createOrUpdateItems(IVariabilityCalculator calculator);
        System.Collections.Generic.List<System.Nullable<double>> _range(System.Collections.Generic.List<IErrorBarPointView> itemViews);
        void _bindPointView();
    }
    /// <summary>
    /// Attachment with a settable start and radius on top of IAttachmentAxis. IAngularAttachment
    /// below is the single-angle variant, and both can be returned by IOverlayView2's Plus and
    /// _minus.
    /// </summary>
    internal interface IArcShape:IAttachmentAxis
    {
        double _getStart();
        void _setStart(double start);
        double _getRadius();
        void _setRadius(double radius);
    }
    internal interface IAngularAttachment:IAttachmentAxis
    {
        double _getAngle();
        void _setAngle(double angle);
    }
    /// <summary>
    /// Drawable attachment contract. It provides a bounding box and a junction point computed from
    /// an ITransformMatrix and PointAttachmentInfo. It has two refresh calls and Draw, all taking
    /// an IChartRenderer. Two containment tests on IPoint2 serve hit-testing: one named for the
    /// stroke and one for the shape.
    /// </summary>
    internal interface IAttachmentAxis
    {
        IRectangle GetBoundingBox();
        IPoint2 _junction(ITransformMatrix matrix,PointAttachmentInfo info);
        void _refresh(IChartRenderer renderer);
        void _renderRefresh(IChartRenderer renderer);
        void Draw(IChartRenderer renderer);
        bool _containStroke(IPoint2 point);
        bool _contain(IPoint2 point);
    }
    /// <summary>
    /// Single settable double that can serve as a traversal context because it derives from
    /// IHitItem.
    /// </summary>
    internal interface IValueHolder:IHitItem
    {
        double Value{get;set;}
    }
    /// <summary>
    /// PlusValue and minus read as non-nullable double, but setPlus and setMinus accept null. An
    /// implementation therefore has to turn a null write into some double on read. JoinValue stays
    /// nullable both ways.
    /// </summary>
    internal interface IVariabilityResult
    {
        double PlusValue{get;}
        double minus{get;}
        System.Nullable<double> JoinValue{get;set;}
        void setPlus(System.Nullable<double> value);
        void setMinus(System.Nullable<double> value);
    }
    internal interface IVariabilityCalculator
    {
        /// <summary>
        /// Takes a list of nullable values and returns a list of results, so null inputs are
        /// allowed. The signature does not fix how results line up with inputs.
        /// </summary>
        System.Collections.Generic.List<IVariabilityResult> _calculate(System.Collections.Generic.List<System.Nullable<double>> values);
        bool _replaceJoin();
    }
    /// <summary>
    /// Per-point overlay item. It holds its calculator, returns its owning ICartesianOverlayView
    /// and its IPointView, and receives values through _updateData. _filtered is read-write, so
    /// code outside the item can change it.
    /// </summary>
    internal interface IErrorBarPointView:ItemView,IOverlayView3,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter
    {
        IVariabilityCalculator _variabilityCalculator{get;}
        ICartesianOverlayView _errorBarOverlayView();
        bool _filtered{get;set;}
        IPointView _pointView();
        bool _attached();
        /// <summary>
        /// Returns an IVariabilityResult, the same type _updateData accepts.
        /// </summary>
        IVariabilityResult _varibility();
        void _bindPointView();
        void _updateData(IVariabilityResult variability);
    }
    /// <summary>
    /// Owner of IOverlayGroupView groups, with three boolean queries and an annotation style.
    /// IErrorBarPointView._errorBarOverlayView returns this type, so each item can reach these
    /// settings.
    /// </summary>
    internal interface ICartesianOverlayView:IOverlayView,IOverlayItemView,IView,IInterfaceQueryable,IPlotAddition,IRenderable,IHitTestable,IChartElement3,IChartElement2,ICoordinateSystemLayout,IIdentifiableView
    {
        bool _isYRelated();
        System.Collections.Generic.List<IOverlayGroupView> _groups();
        bool _isVertical();
        IStyle2 _annotationStyle();
    }
    /// <summary>
    /// Adds two attachment shapes, Plus and _minus, to an error-bar point view. Both are typed as
    /// IAttachmentAxis, so an IArcShape, an IAngularAttachment or any other implementer can be
    /// returned.
    /// </summary>
    internal interface IOverlayView2:IErrorBarPointView,ItemView,IOverlayView3,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter
    {
        IAttachmentAxis Plus();
        IAttachmentAxis _minus();
    }
    internal interface IAxisBindingView:IErrorBarPointView,ItemView,IOverlayView3,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter
    {
        /// <summary>
        /// Picks an axis view by the flag named vertical.
        /// </summary>
        IAxisView _getAxisBy(bool vertical);
    }
    /// <summary>
    /// Band overlay described by a start value, an end value, a fill colour and an IAxisItem
    /// option.
    /// </summary>
    internal interface IReferenceBandView:IOverlayView,IOverlayItemView,IView,IInterfaceQueryable,IPlotAddition,IRenderable,IHitTestable,IChartElement3,IChartElement2,ICoordinateSystemLayout,IIdentifiableView
    {
        IAxisItem _getReferenceBandOverlayOption();
        double _start();
        double End();
        IColor _fillColor();
    }
    /// <summary>
    /// Single-method label layouter taking a renderer and context.
    /// CartesianReferenceLineOverlayHost._injectLabelLayouter accepts one, so the layout step can
    /// be supplied per reference line from outside.
    /// </summary>
    internal interface LabelLayoutBase2
    {
        void layout(IChartRenderer renderer,IRenderContext context);
    }
    internal interface ITextStylePolicyBuilder
    {
        IStyle2 _getTextStyle(TextStyleOption option,CartesianReferenceLineOverlayHost view);
    }
    /// <summary>
    /// Two-step policy: this provider builds an ITextStylePolicyBuilder, which returns an IStyle2
    /// for a TextStyleOption and a specific reference-line host. TrendlinePolicyBase and
    /// ITrendlineTextStyleProvider follow the same pattern for trendline views.
    /// </summary>
    internal interface IReferenceLineLabelPolicy:IInterfaceQueryable
    {
        ITextStylePolicyBuilder _buildReferenceLineLabelTextStylePolicy();
    }
    /// <summary>
    /// One reference-line item. Its nullable value is written by _updateData and read by _value. It
    /// carries a label and a legend label, a ReferenceLineLabel view, a style with a nullable
    /// stroke width, and X and Y value lists. _cartesianReferenceLineOverlayView returns the owning
    /// IOverlayOwner.
    /// </summary>
    internal interface CartesianReferenceLineOverlayHost:ItemView,IOverlayView3,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter
    {
        /// <summary>
        /// Takes the layouter from outside instead of building one, so the same host type can be
        /// laid out by different LabelLayoutBase2 implementations.
        /// </summary>
        void _injectLabelLayouter(LabelLayoutBase2 layouter);
        PointGroupDescriptor _slice();
        /// <summary>
        /// label defaults to null, so the method can be called with no argument.
        /// </summary>
        string _label(string label=null);
        string _getLegendLabel();
        void _setLegendText(string text);
        System.Nullable<double> _value();
        void _updateData(System.Nullable<double> value);
        ReferenceLineLabel _labelView();
        IOverlayOwner _cartesianReferenceLineOverlayView();
        System.Nullable<double> getStrokeWidth();
        IStyle2 _getStyle();
        System.Collections.Generic.List<double> XValues();
        System.Collections.Generic.List<double> YValues();
    }
    /// <summary>
    /// Reference-line overlay owner. _itemViews returns its items, and each
    /// CartesianReferenceLineOverlayHost returns this owner through
    /// _cartesianReferenceLineOverlayView, so owner and items reference each other.
    /// </summary>
    internal interface IOverlayOwner:IOverlayView,IOverlayItemView,IView,IInterfaceQueryable,IPlotAddition,IRenderable,IHitTestable,IChartElement3,IChartElement2,ICoordinateSystemLayout,IIdentifiableView,ILabelTraversal
    {
        IReferenceLine _getReferenceLineOverlayOption();
        System.Collections.Generic.List<ItemView> _itemViews();
    }
        /// <summary>
        /// Reference-line host that additionally reports a radius.
        /// </summary>
        internal interface CartesianReferenceLineOverlayView:CartesianReferenceLineOverlayHost,ItemView,IOverlayView3,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter
    {
        double _getRadius();
    }
    /// <summary>
    /// Four settable lists. Xs and Ys may hold nulls, index is double rather than int, and points
    /// holds IPointView objects. Nothing in the type keeps their lengths equal.
    /// </summary>
    internal interface IChartSeriesData
    {
        System.Collections.Generic.List<System.Nullable<double>> Xs{get;set;}
        System.Collections.Generic.List<System.Nullable<double>> Ys{get;set;}
        System.Collections.Generic.List<IPointView> points{get;set;}
        System.Collections.Generic.List<double> index{get;set;}
    }
    /// <summary>
    /// Returns a text style for one trendline view and option; built by
    /// ITrendlineTextStyleProvider.
    /// </summary>
    internal interface TrendlinePolicyBase
    {
        IStyle2 _getTextStyle(TextStyleOption option,CartesianFunctionalTrendlineView view);
    }
    internal interface ITrendlineTextStyleProvider:IInterfaceQueryable
    {
        TrendlinePolicyBase _buildTrendlineExpressionTextStylePolicy();
    }
    /// <summary>
    /// adjustLabel returns nothing, so any change is made on the ITranslatableLabelView passed in,
    /// given the label bounds and the plot bounds.
    /// </summary>
    internal interface LabelAdjusterBase
    {
        void adjustLabel(ITranslatableLabelView label,IRectangle labelBounds,IRectangle plotBounds);
    }
    /// <summary>
    /// Equation contract on top of ChartElement. setCoefficients reports acceptance as bool, and
    /// matrixX and matrixY turn nullable x or y lists into list-of-rows matrices.
    /// </summary>
    internal interface Equation:ChartElement
    {
        bool setCoefficients(System.Collections.Generic.List<double> coefficients);
        System.Collections.Generic.List<System.Collections.Generic.List<double>> matrixX(System.Collections.Generic.List<System.Nullable<double>> xs);
        System.Collections.Generic.List<System.Collections.Generic.List<double>> matrixY(System.Collections.Generic.List<System.Nullable<double>> ys);
    }
        /// <summary>
        /// Evaluate takes and returns a nullable double, so both the argument and the result may be
        /// null. expression returns a FormulaTerm.
        /// </summary>
        internal interface ChartElement
    {
        string TypeName();
        System.Nullable<double> Evaluate(System.Nullable<double> x);
        FormulaTerm expression();
    }
    internal interface TrendlinePluginBase:IInterfaceQueryable
    {
        /// <summary>
        /// Builds an ExpressionsLabelView from a trendline item, its list of FormulaTerm
        /// expressions and a label definition.
        /// </summary>
        ExpressionsLabelView buildTrendlineExpression(ISeriesRenderable trendline,System.Collections.Generic.List<FormulaTerm> expressions,ITrendlineLabel label);
    }
    /// <summary>
    /// Series definition that adds a nullable density to its plugin, axis, plot and legend
    /// contracts.
    /// </summary>
    internal interface IChartSeries:IOverlayDefinition,IPluginHost,IPluginObjectProvider,IAxisSource,IPlotDefinitionProvider,ILegendDefinition
    {
        System.Nullable<double> _getDensity();
    }
    /// <summary>
    /// Generic over the equation type, so equation() returns the concrete Equation subtype without
    /// a cast; rSquare returns a ConstantTrendline.
    /// </summary>
    internal interface RegressionModelBase<TEquation> where TEquation:Equation
    {
        TEquation equation();
        ConstantTrendline rSquare();
    }
    internal interface InterpolatorBase
    {
        /// <summary>
        /// Takes List&lt;double&gt;, which cannot hold null, so gaps in the data have to be handled
        /// before this call.
        /// </summary>
        IPointData interpolate(System.Collections.Generic.List<double> xs,System.Collections.Generic.List<double> ys);
    }
    /// <summary>
    /// Label showing FormulaTerm expressions. _layout receives IPoint2 points together with the
    /// matching x and y lists.
    /// </summary>
    internal interface ExpressionsLabelView:ITranslatableLabelView,ITextLabelView,IView,IInterfaceQueryable,IHitTestable
    {
        System.Collections.Generic.List<FormulaTerm> expressions{get;}
        void _layout(IChartRenderer renderer,System.Collections.Generic.List<IPoint2> points,System.Collections.Generic.List<double> xs,System.Collections.Generic.List<double> ys);
    }
    internal interface CartesianFunctionalTrendlineView:ISeriesRenderable,ItemView,IOverlayView3,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter
    {
        ExpressionsLabelView _getExpressionsLabelView();
    }
    /// <summary>
    /// Trendline item view. It returns its owning ITrendlineOwner, has a label getter and setter, a
    /// style, and non-nullable X and Y value lists.
    /// </summary>
    internal interface ISeriesRenderable:ItemView,IOverlayView3,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter
    {
        ITrendlineOwner _cartesianTrendlineOverlayView();
        string _label();
        void _setLabel(string label);
        IStyle2 _getStyle();
        System.Collections.Generic.List<double> GetXValues();
        System.Collections.Generic.List<double> GetYValues();
    }
    /// <summary>
    /// Trendline overlay owner. Items return it through _cartesianTrendlineOverlayView, and
    /// _getDefaultStyle gives a style independent of any single item.
    /// </summary>
    internal interface ITrendlineOwner:IOverlayView,IOverlayItemView,IView,IInterfaceQueryable,IPlotAddition,IRenderable,IHitTestable,IChartElement3,IChartElement2,ICoordinateSystemLayout,IIdentifiableView,ILabelTraversal
    {
        System.Collections.Generic.List<ItemView> _itemViews();
        IStyle2 _getDefaultStyle();
    }
    /// <summary>
    /// Baseline helper returned by PlotContext2._getBaseLine. The two getters take a start and end
    /// value and return points or locations. The two merge methods take points or x and y lists and
    /// return nothing.
    /// </summary>
    internal interface ChartSeriesBase
    {
        System.Collections.Generic.List<IPoint2> _getDataPointsOnBaseLine(double start,double end);
        System.Collections.Generic.List<IPointCoordinates> _getLocationsOnBaseLine(double start,double end);
        void _mergeBaseLinePoints(System.Collections.Generic.List<IPoint2> points);
        void _mergeDataValuesToBaseLine(System.Collections.Generic.List<double> xs,System.Collections.Generic.List<double> ys);
    }
    internal interface AreaShapeBuilderBase
    {
        /// <summary>
        /// TLocation only needs IPointCoordinates, so lists of plain coordinates or of
        /// RangeAwarePoint can both be passed.
        /// </summary>
        ISegmentedPathData _buildAreaShapeSegmentedLine<TLocation>(AreaShapeBase piece,System.Collections.Generic.List<TLocation> locations,IPoint2 start,IPoint2 end)where TLocation:IPointCoordinates;
    }
    /// <summary>
    /// Builds one area piece from upper and lower location lists and start and end points. The type
    /// parameters let the caller get back its concrete AreaShapeBase subtype.
    /// </summary>
    internal delegate TPiece AreaPieceFactory<TArea,TLocation,TPiece>(TArea area,System.Collections.Generic.List<TLocation> upperPoints,System.Collections.Generic.List<TLocation> lowerPoints,IPoint2 start,IPoint2 end)where TArea:AreaSeries where TLocation:IPointCoordinates where TPiece:AreaShapeBase;
    internal interface RangeAwarePoint:IPointCoordinates
    {
        bool _hasNegativeRange();
    }
    /// <summary>
    /// Area series as seen by its pieces. It can return its shape view, find the previous or next
    /// point with a skipNulls flag, and visit every piece with a PieceVisitor and context.
    /// </summary>
    internal interface AreaSeries
    {
        IAreaSeriesShape _getSeriesView();
        IPointCoordinates _getPrePoint(IPointCoordinates point,bool skipNulls);
        IPointCoordinates _getNextPoint(IPointCoordinates point,bool skipNulls);
        void _traverseAreaPiece<TContext>(PieceVisitor<AreaShapeBase,TContext> visitor,TContext context)where TContext:IHitItem;
    }
    /// <summary>
    /// One piece of an area. It returns its AreaSeries, draws itself, visits upper and lower points
    /// with a context-carrying action, reports both counts as doubles, and converts to
    /// IPolygonShape.
    /// </summary>
    internal interface AreaShapeBase:IHitTestable3
    {
        AreaSeries _getSeriesArea();
        void _drawPiece(IChartRenderer renderer,IRenderContext context);
        void _traverseUpperPoint<TContext>(PointAction<IPointCoordinates,TContext> action,TContext context)where TContext:IHitItem;
        double _getUpperPointsLength();
        void _traverseLowerPoint<TContext>(PointAction<IPointCoordinates,TContext> action,TContext context)where TContext:IHitItem;
        double _getLowerPointsLength();
        IPolygonShape _toPolygonShape();
    }
    /// <summary>
    /// The piece index is passed as a double, matching the double lengths reported by the traversal
    /// members here.
    /// </summary>
    internal delegate void PieceVisitor<TPiece,TContext>(TPiece piece,double index,TContext context)where TPiece:AreaShapeBase where TContext:IHitItem;
    /// <summary>
    /// Repeats AreaShapeBase's four upper and lower members but derives from IPointsTraversal, so
    /// it satisfies the segment constraint of SeriesSegmentTraverser.
    /// </summary>
    internal interface IPointCollection2:IPointsTraversal
    {
        void _traverseUpperPoint<TContext>(PointAction<IPointCoordinates,TContext> action,TContext context)where TContext:IHitItem;
        double _getUpperPointsLength();
        void _traverseLowerPoint<TContext>(PointAction<IPointCoordinates,TContext> action,TContext context)where TContext:IHitItem;
        double _getLowerPointsLength();
    }
    /// <summary>
    /// Cartesian group view that also provides the ChartSeriesBase baseline.
    /// </summary>
    internal interface PlotContext2:CartesianGroupView,IView,IInterfaceQueryable,ISelectableView,ISwapAxesProvider,IAxisModeProvider
    {
        ChartSeriesBase _getBaseLine();
    }
    /// <summary>
    /// Area series view. _traverseAreaSeriesSegment uses IAreaContext as its segment type, which
    /// SeriesSegmentTraverser requires to implement IPointsTraversal. _findSegment maps an IPoint2
    /// to an IPointLinkedView.
    /// </summary>
    internal interface IAreaSeriesView:ICartesianSeriesView,ISeriesView,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,ICoordinateSystemLayout,IHoverable,ISelectionView,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter,IAnnotatable,IAnnotationTarget,IAnnotationHost,ISelectableView,ISwapAxesProvider,IAxisModeProvider,IAreaSeriesShape,ISeriesShape
    {
        System.Collections.Generic.List<IChartPointView> _getSymbolCartesianPointViews();
        System.Collections.Generic.List<IShape> _shapes();
        IPointLinkedView _findSegment(IPoint2 point);
        double _getAreaSeriesSegmentLength();
        void _traverseAreaSeriesSegment<TContext>(SeriesSegmentTraverser<IAreaContext,TContext> traverser,TContext context)where TContext:IHitItem;
    }
    /// <summary>
    /// Settable visibility, highlight and anchor; deriving from IHitItem lets it be used as a
    /// traversal context.
    /// </summary>
    internal interface IFilteredPointView:IHitItem
    {
        bool IsVisible{get;set;}
        bool IsHighlighted{get;set;}
        IPointCoordinates Anchor{get;set;}
    }
    internal interface IBarWidthOption
    {
        double buildBarWidthOption(IPlotModel plot,System.Nullable<double> width);
    }
    /// <summary>
    /// IBarWidthOptionProvider builds an IBarWidthOption. Its buildBarWidthOption turns a plot
    /// model and a nullable requested width into a non-nullable double, so the policy must produce
    /// a number even when no width is given.
    /// </summary>
    internal interface IBarWidthOptionProvider:IInterfaceQueryable
    {
        IBarWidthOption buildBarWidthOptionPolicy();
    }
    internal interface IClusterKeyBuilder:IInterfaceQueryable
    {
        /// <summary>
        /// Builds a string cluster key from a bar plot view, a series and an axis mode.
        /// ClusterKeyFactory below has the same shape without the axis mode.
        /// </summary>
        string _buildClusterKey(BarPlotView plotView,SeriesData series,GrapeCity.DataVisualization.Options.AxisMode axisMode);
    }
    internal interface LayoutManager:IInterfaceQueryable
    {
        /// <summary>
        /// Takes an IDonutShape and a flag and returns the same type, so a result can be passed
        /// back in.
        /// </summary>
        IDonutShape layout(IDonutShape shape,bool flag);
    }
    internal interface ILayoutRect:IInterfaceQueryable
    {
        /// <summary>
        /// Rectangle counterpart of LayoutManager with the same shape-in, shape-out signature.
        /// </summary>
        IRectangle layout(IRectangle rectangle,bool flag);
    }
    /// <summary>
    /// Point data label. It exposes a text position, a settable list of connecting-line points, a
    /// rotation angle, a text location and a nullable text angle. Helpers produce RotatedRectangle
    /// candidates from a position, point and size, and _measure measures the label with a renderer.
    /// </summary>
    internal interface ChartDataPoint:IDataPointLabelView,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,ILabelView,IRotatableLabelView,ITextLabelView
    {
        GrapeCity.DataVisualization.Options.TextPosition _position();
        System.Collections.Generic.List<IPoint2> linePoints{get;set;}
        double _getRotateAngle();
        void _setTextLocation(IPoint2 location);
        void _setTextAngle(System.Nullable<double> angle);
        double getConnectingLineWidth();
        RotatedRectangle getDefaultLabelRectangle(GrapeCity.DataVisualization.Options.TextPosition position,IPoint2 point,double width,double height,ISize size);
        /// <summary>
        /// Computes the outside rectangle from the point, a centre and a size; the boolean is
        /// passed through to the implementation.
        /// </summary>
        RotatedRectangle _getOutsideLabelRectangleByPoint(IPoint2 point,IPoint2 center,ISize size,bool flag);
        DataLabelModel _getPlotConfigTextOption();
        IMeasureResult _measure(IChartRenderer renderer,ISize size);
    }
        internal delegate string ClusterKeyFactory(BarPlotView plotView,SeriesData series);
        /// <summary>
        /// Bar-family plot view that also answers pie and funnel queries. It reports bar geometry
        /// (width, top, bottom, neck height) and a nullable cluster width per series. It keeps
        /// cluster groups in a nested dictionary keyed by strings.
        /// </summary>
        internal interface BarPlotView:CartesianPlotView3,IPlotView,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,ICoordinateSystemLayout,IIdentifiableView,ISelectableView,IPlotDefinitionProvider,ILabelTraversal,IAnnotatable,IAnnotationTarget,IAnnotationHost,IDataCollection,ISwapAxesProvider,IAxisModeProvider
    {
        bool IsPie();
        System.Nullable<double> __getClusterWidth(SeriesData series);
        double _barWidth();
        double _barTop();
        double _barBottom();
        double _neckHeight();
        /// <summary>
        /// Takes a value and a total; the result may be null.
        /// </summary>
        System.Nullable<double> _getWidth(double value,double total);
        bool _isRectangleBar();
        bool _isFunnel();
        /// <summary>
        /// _resetClusterGroups and _analysisClusterGroups take the same nested type: outer string
        /// keys map to inner string-to-double dictionaries.
        /// </summary>
        void _resetClusterGroups(BucketDictionary<string,BucketDictionary<string,double>> clusterGroups);
        void _analysisClusterGroups(BucketDictionary<string,BucketDictionary<string,double>> clusterGroups);
        /// <summary>
        /// Takes an IFunnelLayout rather than a plain IPointView and returns nullable values.
        /// </summary>
        System.Collections.Generic.List<System.Nullable<double>> _getStackedValueByPoint(IFunnelLayout pointView);
        IViewRender _getBarPointViewRender();
        IDonutGeometry _getPointSpacePolicy();
    }
    /// <summary>
    /// Point view that reports an alternate flag and min/max domain values on both axes.
    /// </summary>
    internal interface IFunnelLayout:IPointView,IPointView2,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IAdornerView,ISelectionView,IIdentifiableView,IConditionalFormattingTarget,ILegendColorAccessor,ILegendShapeAccessor,ILegendSizeAccessor,ILegendLightnessAccessor,ILegendBackgroundColorAccessor,IRuleActionSetter,IAnimatable,IAnnotatable,IAnnotationTarget,IHitTestable3,IAnnotationHost,IPlotDefinitionProvider,IBoundable,IBoundingRectangleProvider,IEvaluationContext,ITokenValueProvider,IIdentifierResolver,ITemplateFormatter,ISwapAxesProvider,IAxisModeProvider
    {
        bool _isAlternate();
        /// <summary>
        /// value defaults to null, so the x domain can be requested without a value.
        /// </summary>
        IMinMax _getXDomainValues(System.Nullable<double> value=default);
        IMinMax _getYDomainValues();
    }
    /// <summary>
    /// Donut point view. _checkRadialBarContains receives the point, the centre, the inner and
    /// outer radius, the start angle and the sweep as arguments. _calculateDonutShapeInfo takes the
    /// same radii and angles with a centre given as x and y and returns an IDonutShape that
    /// LayoutManager.layout accepts.
    /// </summary>
    internal interface DonutPointView:IFunnelLayout,IPointView,IPointView2,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IAdornerView,ISelectionView,IIdentifiableView,IConditionalFormattingTarget,ILegendColorAccessor,ILegendShapeAccessor,ILegendSizeAccessor,ILegendLightnessAccessor,ILegendBackgroundColorAccessor,IRuleActionSetter,IAnimatable,IAnnotatable,IAnnotationTarget,IHitTestable3,IAnnotationHost,IPlotDefinitionProvider,IBoundable,IBoundingRectangleProvider,IEvaluationContext,ITokenValueProvider,IIdentifierResolver,ITemplateFormatter,ISwapAxesProvider,IAxisModeProvider,IShapeView,IUpdateAnimatedView,ICachedShapeView,IScaleAnimatedView,IRippleShapeView,IStateful,IShapeDrawer,IStyleProvider
    {
        IPoint2 _getPointCoordOnDonutShape(double angle,double radius);
        bool _checkRadialBarContains(IPoint2 point,IPoint2 center,double innerRadius,double outerRadius,double startAngle,double sweepAngle);
        IDonutShape _calculateDonutShapeInfo(double centerX,double centerY,double innerRadius,double outerRadius,double startAngle,double sweepAngle);
    }
    /// <summary>
    /// Point view that is also an IBarShape and reports whether it is a baseline point.
    /// </summary>
    internal interface AttachmentHost:IFunnelLayout,IPointView,IPointView2,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IAdornerView,ISelectionView,IIdentifiableView,IConditionalFormattingTarget,ILegendColorAccessor,ILegendShapeAccessor,ILegendSizeAccessor,ILegendLightnessAccessor,ILegendBackgroundColorAccessor,IRuleActionSetter,IAnimatable,IAnnotatable,IAnnotationTarget,IHitTestable3,IAnnotationHost,IPlotDefinitionProvider,IBoundable,IBoundingRectangleProvider,IEvaluationContext,ITokenValueProvider,IIdentifierResolver,ITemplateFormatter,ISwapAxesProvider,IAxisModeProvider,IShapeView,IUpdateAnimatedView,ICachedShapeView,IScaleAnimatedView,IRippleShapeView,IBarShape,IShapeDrawer,IStyleProvider
    {
        bool _isBaseLinePoint();
    }
    /// <summary>
    /// Series view with a settable cluster name and a settable position in that cluster. The
    /// position is a double.
    /// </summary>
    internal interface CartesianSeriesView:ICartesianSeriesView,ISeriesView,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,ICoordinateSystemLayout,IHoverable,ISelectionView,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter,IAnnotatable,IAnnotationTarget,IAnnotationHost,ISelectableView,ISwapAxesProvider,IAxisModeProvider
    {
        double _getBarIndexInCluster();
        string _getCluster();
        void _setCluster(string cluster);
        void _setBarIndexInCluster(double index);
    }
        /// <summary>
        /// Curve series as seen by its segments. It returns its shape view, finds the previous or
        /// next ICurvePointView with a skipNulls flag, and visits segments with a
        /// CurveSegmentTraverser.
        /// </summary>
        internal interface IRunBuilderLegacy
    {
        ICurveSeriesShape _getSeriesShapeView();
        ICurvePointView _getPrePoint(ICurvePointView point,bool skipNulls);
        ICurvePointView _getNextPoint(ICurvePointView point,bool skipNulls);
        void _traverseCurveSegment<TContext>(CurveSegmentTraverser<IPointLayoutB,TContext> traverser,TContext context)where TContext:IHitItem;
        double _getSeriesCurveSegmentLength();
    }
    /// <summary>
    /// Segment index is a double here as in the other traverser delegates.
    /// </summary>
    internal delegate void CurveSegmentTraverser<TSegment,TContext>(TSegment segment,double index,TContext context)where TSegment:IPointLayoutB where TContext:IHitItem;
    internal delegate void SeriesSegmentTraverser<TSegment,TContext>(TSegment segment,double index,TContext context)where TSegment:IPointsTraversal where TContext:IHitItem;
    internal delegate void SymbolPointTraverser<TPoint,TContext>(TPoint point,double index,TContext context)where TPoint:ICurvePointView where TContext:IHitItem;
    /// <summary>
    /// Builds a result from a curve, a list of its points and a style; TPoint must be an
    /// ICurvePointView.
    /// </summary>
    internal delegate TResult ItemFactory<TPoint,TResult>(IRunBuilderLegacy curve,System.Collections.Generic.List<TPoint> points,IStyle2 style)where TPoint:ICurvePointView;
    /// <summary>
    /// One curve segment. It returns its IRunBuilderLegacy, a style, draws itself, visits its
    /// symbol points with an index and context, and reports their count as a double.
    /// </summary>
    internal interface IPointLayoutB:IHitTestable3
    {
        IRunBuilderLegacy _getSeriesCurve();
        IStyle2 _getStyle();
        void _drawCurve(IChartRenderer renderer,IRenderContext context);
        void _traverseSymbolPoint<TContext>(SymbolPointTraverser<ICurvePointView,TContext> traverser,TContext context)where TContext:IHitItem;
        double _getPointViewsLength();
    }
    internal interface ICurvePointView:IPointCoordinates,IAnnotatable
    {
        IStyle2 _getStyle1();
    }
    /// <summary>
    /// Line series view. lineAspect is settable, and segments are visited as IRunBuilder, which
    /// SeriesSegmentTraverser requires to implement IPointsTraversal.
    /// </summary>
    internal interface ILineSeriesView:ICartesianSeriesView,ISeriesView,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,ICoordinateSystemLayout,IHoverable,ISelectionView,IIdentifiableView,IConditionalFormattingTarget,IRuleActionSetter,IAnnotatable,IAnnotationTarget,IAnnotationHost,ISelectableView,ISwapAxesProvider,IAxisModeProvider,ICurveSeriesShape,ISeriesShape
    {
        System.Collections.Generic.List<IChartPointView> _getSymbolCartesianPointViews();
        GrapeCity.DataVisualization.Options.LineAspect lineAspect{get;set;}
        System.Collections.Generic.List<IShape> _shapes();
        IPointLinkedView _findSegment(IPoint2 point);
        double _getSeriesSegmentLength();
        void _traverseSeriesSegment<TContext>(SeriesSegmentTraverser<IRunBuilder,TContext> traverser,TContext context)where TContext:IHitItem;
    }
    internal interface CartesianPlotView2:CartesianPlotView3,IPlotView,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,ICoordinateSystemLayout,IIdentifiableView,ISelectableView,IPlotDefinitionProvider,ILabelTraversal,IAnnotatable,IAnnotationTarget,IAnnotationHost,IDataCollection,ISwapAxesProvider,IAxisModeProvider
    {
        /// <summary>
        /// Plot view that adds a background rectangle.
        /// </summary>
        IRectangle _getBackgroundRectangle();
    }
    /// <summary>
    /// Each data-item interface adds ChartValue members on top of IDataPointStyle's detail.
    /// IYValueAccess adds value and, through IChartItem2, a valueDefinition string.
    /// </summary>
    internal interface IYValueAccess:IChartItem2,IDataPointStyle,IExtendedPointData,IBoundValues,IChartElement2,IInterfaceQueryable
    {
        ChartValue value{get;}
    }
    internal interface IFormatted:IDataPointStyle,IExtendedPointData,IBoundValues,IChartElement2,IInterfaceQueryable
    {
        ChartValue dimension{get;}
    }
    internal interface IBoundedPoint:IFormatted,IDataPointStyle,IExtendedPointData,IBoundValues,IChartElement2,IInterfaceQueryable
    {
        /// <summary>
        /// hierarchicalKeys is a list, so one point can carry several key levels.
        /// </summary>
        System.Collections.Generic.List<ChartValue> hierarchicalKeys{get;}
    }
        internal interface IDataPointStyle:IExtendedPointData,IBoundValues,IChartElement2,IInterfaceQueryable
    {
        ChartValue detail{get;}
    }
    /// <summary>
    /// Adds upper and lower ChartValue members; through IChartItem2 it also has valueDefinition.
    /// </summary>
    internal interface IRangeDisplay:IChartItem2,IDataPointStyle,IExtendedPointData,IBoundValues,IChartElement2,IInterfaceQueryable
    {
        ChartValue upper{get;}
        ChartValue lower{get;}
    }
    internal interface IChartItem2:IDataPointStyle,IExtendedPointData,IBoundValues,IChartElement2,IInterfaceQueryable
    {
        string valueDefinition{get;}
    }
    /// <summary>
    /// Group-level data. It returns the plot data model and lists of series and points, plus a
    /// separate filtered series list, the two axis dimensions, the encodings and an IDataSlice.
    /// </summary>
    internal interface CartesianGroupData:IInterfaceQueryable
    {
        CartesianPlotDataModel _getCartesianPlotData();
        System.Collections.Generic.List<SeriesData> _getCartesianSeriesListData();
        /// <summary>
        /// Same element type as the unfiltered list, so callers must pick the method that matches
        /// the data they need.
        /// </summary>
        System.Collections.Generic.List<SeriesData> _getCartesianFilteredSeriesListData();
        System.Collections.Generic.List<CartesianPointData> _getCartesianPointsData();
        IDimension GetXAxis();
        IDimension GetYAxis();
        EncodingDefinition _xEncodingDefinition();
        IFilterableEncoding _yValueDefinition();
        IDataSlice _dataSlices{get;}
    }
    /// <summary>
    /// _mirrorGroup is a settable reference to another IMirrorGroup; the interface alone does not
    /// make the link mutual.
    /// </summary>
    internal interface IMirrorGroup:CartesianGroupData,IInterfaceQueryable
    {
        IMirrorGroup _mirrorGroup{get;set;}
        IGroupingKeyDefinition _mirrorDimension();
        bool _isForwardDirection();
    }
    internal interface CategoryPlotDataModel:CartesianPlotDataModel,IPlotData,IInterfaceQueryable
    {
        /// <summary>
        /// Category plot data whose category models form a tree, per CategoryModel's ITreeNode
        /// base.
        /// </summary>
        System.Collections.Generic.List<CategoryModel> categoryModels{get;}
        System.Collections.Generic.List<IDimension> _getHierarchicalDimensions();
    }
    /// <summary>
    /// Category tree node keyed by ChartValue, with its key list, field definitions and aggregated
    /// values by string name.
    /// </summary>
    internal interface CategoryModel:IKeyed<ChartValue>,ITreeNode<CategoryModel>,IInterfaceQueryable
    {
        System.Collections.Generic.List<ChartValue> _getKeys();
        System.Collections.Generic.List<IDataFieldDefinition> _definitions{get;}
        BucketDictionary<string,ChartValue> _aggregateValues{get;}
    }
    /// <summary>
    /// Plot-level data. It lists series and groups and returns its SeriesDefinition. Its three
    /// total methods each take one CartesianPointData and return a non-nullable double.
    /// </summary>
    internal interface CartesianPlotDataModel:IPlotData,IInterfaceQueryable
    {
        System.Collections.Generic.List<SeriesData> _getCartesianSeriesListData();
        System.Collections.Generic.List<CartesianGroupData> _getCartesianGroupsData();
        SeriesDefinition _getCartesianPlotDefinition();
        double _totalValueByCategoryValue(CartesianPointData point);
        double _totalValueByDetailsValue(CartesianPointData point);
        double _totalValue(CartesianPointData point);
    }
    internal interface ICategoryPoint:CartesianPointData,IAggregatableItem,IInterfaceQueryable
    {
        IDimensionValue _getCategoryDimensionValue();
    }
    /// <summary>
    /// Point data that returns its group, a nullable value, a detail key, an x dimension value and
    /// a list of y dimension values.
    /// </summary>
    internal interface CartesianPointData:IAggregatableItem,IInterfaceQueryable
    {
        CartesianGroupData _getCartesianGroupData();
        System.Nullable<double> _value();
        IGroupingKeyDefinition _detailValue();
        IDimensionValue _xValue();
        System.Collections.Generic.List<IDimensionValue> _yValues();
    }
    /// <summary>
    /// lower and upper appear twice: as read-only ChartValue properties and as nullable getter and
    /// setter pairs. There are also separate _update…DimensionValue methods. The interface does not
    /// say how these stay in step.
    /// </summary>
    internal interface IRangePoint:CartesianPointData,IAggregatableItem,IInterfaceQueryable
    {
        ChartValue lower{get;}
        ChartValue upper{get;}
        System.Nullable<double> _getLower();
        void _setLower(System.Nullable<double> lower);
        System.Nullable<double> _getUpper();
        void _setUpper(System.Nullable<double> upper);
        void _updateUpperDimensionValue(System.Nullable<double> value);
        void _updateLowerDimensionValue(System.Nullable<double> value);
    }
        /// <summary>
        /// Bar point data. value is read-only, while _setYValue and _updateDimensionValue are
        /// separate writes that both take nullable input.
        /// </summary>
        internal interface BarSeriesModel:CartesianPointData,IAggregatableItem,IInterfaceQueryable
    {
        ChartValue value{get;}
        System.Nullable<double> _getValue();
        void _setYValue(System.Nullable<double> value);
        void _updateDimensionValue(System.Nullable<double> value);
    }
    internal interface IXDimensionPoint:CartesianPointData,IAggregatableItem,IInterfaceQueryable
    {
        IDimensionValue _getXDimensionValue();
    }
    /// <summary>
    /// Series data. It returns its group, its point list, a detail key and value, an int index and
    /// a boolean null-series check.
    /// </summary>
    internal interface SeriesData:IFilterableSlices
    {
        CartesianGroupData _getCartesianGroupData();
        System.Collections.Generic.List<CartesianPointData> _getCartesianPointsData();
        IGroupingKeyDefinition _detailValue();
        ChartValue _detail();
        int _index();
        bool _isNulls();
    }
    /// <summary>
    /// Bar drawing contract. It provides a rectangle, border radius, a fill style and four per-side
    /// border styles, each resolved from an IRenderContext.
    /// </summary>
    internal interface IBarShape:IShapeDrawer,IStyleProvider
    {
        IRectangle _getBarRectangle();
        IBorderRadius _getBorderRadius();
        IStyle2 _getQuadrangleStyle(IRenderContext context);
        IStyle2 _getTopBorderStyle(IRenderContext context);
        IStyle2 _getBottomBorderStyle(IRenderContext context);
        IStyle2 _getLeftBorderStyle(IRenderContext context);
        IStyle2 _getRightBorderStyle(IRenderContext context);
    }
        /// <summary>
        /// Bar state object for caching and animation. IEqualityChecker&lt;IAnimationCache&gt; lets
        /// it be compared with another cache, and it returns its owning AttachmentHost.
        /// </summary>
        internal interface IBarPointView:IChartElement,IPointArrayCache,IAnimationCache,IEqualityChecker<IAnimationCache>
    {
        AttachmentHost _getBarXyCartesianPointView();
        IRectangle _getRectangle();
    }
        /// <summary>
        /// Mutable arc sector state with a centre, outer and inner radius, start angle and sweep
        /// angle. IStateful below declares read-only getters with the same names.
        /// </summary>
        internal interface IArcSectorModel:IChartElement,IPointArrayCache,IAnimationCache,IEqualityChecker<IAnimationCache>
    {
        IPoint2 _getCenter();
        void _setCenter(IPoint2 center);
        double _getRadius();
        void _setRadius(double radius);
        double _getInnerRadius();
        void _setInnerRadius(double innerRadius);
        double _getStartAngle();
        void _setStartAngle(double startAngle);
        double _getSweepAngle();
        void _setSweepAngle(double sweepAngle);
    }
    internal interface IStateful:IShapeDrawer,IStyleProvider
    {
        IPoint2 _getCenter();
        double _getRadius();
        double _getInnerRadius();
        double _getStartAngle();
        double _getSweepAngle();
    }
    /// <summary>
    /// Funnel state with six named corner points and three widths; it returns its owning
    /// AltAttachmentHost.
    /// </summary>
    internal interface FunnelState:IChartElement,IPointArrayCache,IAnimationCache,IEqualityChecker<IAnimationCache>
    {
        AltAttachmentHost _getFunnelCartesianPointView();
        IPoint2 _getTopLeft();
        IPoint2 _getTopRight();
        IPoint2 _getNeckLeft();
        IPoint2 _getNeckRight();
        IPoint2 _getBottomLeft();
        IPoint2 _getBottomRight();
        double _getTopWidth();
        double _getNeckWidth();
        double _getBottomWidth();
    }
        /// <summary>
        /// Funnel drawing contract. It provides the same corners and widths as FunnelState, the
        /// outline as points or as separate x and y lists, and four per-side border styles.
        /// </summary>
        internal interface IFunnelShape:IShapeDrawer,IStyleProvider
    {
        IPoint2 _getTopLeft();
        IPoint2 _getTopRight();
        IPoint2 _getNeckLeft();
        IPoint2 _getNeckRight();
        IPoint2 _getBottomLeft();
        IPoint2 _getBottomRight();
        System.Collections.Generic.List<IPoint2> _getFunnelPoints();
        System.Collections.Generic.List<double> _getFunnelXs();
        System.Collections.Generic.List<double> _getFunnelYs();
        double _getTopWidth();
        double _getNeckWidth();
        double _getBottomWidth();
        IStyle2 _getTopBorderStyle(IRenderContext context);
        IStyle2 _getBottomBorderStyle(IRenderContext context);
        IStyle2 _getLeftBorderStyle(IRenderContext context);
        IStyle2 _getRightBorderStyle(IRenderContext context);
    }
    /// <summary>
    /// Shape source that can also produce text from its nullable number and format string via an
    /// IValueFormatter, plus a symbol style.
    /// </summary>
    internal interface ILabelTextValue:DefaultShapeSource,IRectShape,IShapeDrawer,IStyleProvider
    {
        System.Nullable<double> _getNumber();
        string _getFormat();
        string _getText(IValueFormatter formatter);
        IStyle2 _getSymbolStyle(IRenderContext context);
    }
    internal interface INumberValueModel:IChartElement,IPointArrayCache,IAnimationCache,IEqualityChecker<IAnimationCache>
    {
        System.Nullable<double> _getNumber();
    }
    internal interface ISymbolRectModel:IChartElement,IPointArrayCache,IAnimationCache,IEqualityChecker<IAnimationCache>
    {
        ISymbolDefinition _getSymbolDef();
        IRectangle _getRect();
    }
    /// <summary>
    /// Shape source giving a default shape name and a symbol definition.
    /// </summary>
    internal interface DefaultShapeSource:IRectShape,IShapeDrawer,IStyleProvider
    {
        string _getDefaultShape();
        ISymbolDefinition _getSymbolDef();
    }
    internal interface IDataSeriesListView:IPlotModel,IChartElement3,IChartElement2,IInterfaceQueryable
    {
        System.Collections.Generic.List<ICartesianSeriesModel> seriesList{get;}
    }
    /// <summary>
    /// Point model with neighbour links previous and Next, an int index, max/min flags and a
    /// settable nullable offset.
    /// </summary>
    internal interface DataBinding:IPointModel,IChartElement3,IChartElement2,IInterfaceQueryable
    {
        string valueDefinition{get;}
        ChartValue detail{get;}
        ChartValue dimension{get;}
        ChartValue value{get;}
        ISeriesModel series{get;}
        int index{get;}
        DataBinding previous{get;}
        DataBinding Next{get;}
        bool isMax{get;}
        bool isMin{get;}
        System.Nullable<double> offset{get;set;}
    }
    internal interface ILayoutItem:DataBinding,IPointModel,IChartElement3,IChartElement2,IInterfaceQueryable
    {
        System.Nullable<double> radialOffset{get;set;}
    }
    /// <summary>
    /// Adds settable x and y offsets next to the base offset from DataBinding.
    /// </summary>
    internal interface IOffsetPoint:DataBinding,IPointModel,IChartElement3,IChartElement2,IInterfaceQueryable
    {
        System.Nullable<double> xOffset{get;set;}
        System.Nullable<double> yOffset{get;set;}
    }
        internal interface ICartesianSeriesModel:ISeriesModel,IChartElement3,IChartElement2,IInterfaceQueryable
    {
        IAxisModel axisX{get;}
        IAxisModel axisY{get;}
        string valueDefinition{get;}
        ChartValue detail{get;}
    }
        /// <summary>
        /// Group view that returns its data model and parent plot view. It visits or lists series
        /// views, maps nullable x and y to an axis point, and lays itself out in given bounds. It
        /// also attaches axes and can clip point views.
        /// </summary>
        internal interface CartesianGroupView:IView,IInterfaceQueryable,ISelectableView,ISwapAxesProvider,IAxisModeProvider
    {
        CartesianGroupData _getCartesianGroupDataModel();
        CartesianPlotView3 _getCartesianPlotView();
        int _getCartesianSeriesViewCount();
        void _traverseCartesianSeriesView<TContext>(Handler2<ICartesianSeriesView,TContext> handler,TContext context)where TContext:IHitItem;
        System.Collections.Generic.List<ICartesianSeriesView> _getCartesianSeriesViews();
        IPoint2 _getDataPointAxisValue(System.Nullable<double> x,System.Nullable<double> y);
        void _layout(IChartRenderer renderer,IRectangle bounds,IRenderContext context);
        System.Nullable<double> _getXOffset();
        System.Nullable<double> _getYOffset();
        bool _reversed();
        double CenterX();
        double CenterY();
        bool _isPercentage();
        bool _isStack();
        IAxisView _xAxisView();
        IAxisView _yAxisView();
        /// <summary>
        /// Takes the list of axes to attach; _initAxis is declared separately.
        /// </summary>
        void _attachCoordinateSystem(System.Collections.Generic.List<IAxis2> axes);
        YRange _getYScaleValue(IPointView pointView);
        System.Nullable<double> _getXScaleValue(IPointView pointView);
        void _initAxis();
        /// <summary>
        /// Each bound is nullable, so one side can be left open.
        /// </summary>
        void _clippingPointViews(System.Nullable<double> minX,System.Nullable<double> maxX,System.Nullable<double> minY,System.Nullable<double> maxY);
        IAxisView _horizontalAxisView();
        IAxisView _verticalAxisView();
    }
    /// <summary>
    /// Plot view. It returns its definition and data model and visits group views. It reports
    /// padding, direction and baseline values, null and NaN display modes, polar angles and centre,
    /// clipping and outline shapes, and its axis and coordinate-system views.
    /// </summary>
    internal interface CartesianPlotView3:IPlotView,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,ICoordinateSystemLayout,IIdentifiableView,ISelectableView,IPlotDefinitionProvider,ILabelTraversal,IAnnotatable,IAnnotationTarget,IAnnotationHost,IDataCollection,ISwapAxesProvider,IAxisModeProvider
    {
        System.Collections.Generic.List<IRenderable> _visualViews{get;}
        SeriesDefinition _getCartesianPlotDefinition();
        CartesianPlotDataModel _getCartesianPlotDataModel();
        void _traverseCartesianGroupView<TContext>(Handler2<CartesianGroupView,TContext> handler,TContext context)where TContext:IHitItem;
        System.Collections.Generic.List<IPointView> _getCartesianPointViews();
        System.Nullable<double> _getXOffset();
        System.Nullable<double> _getYOffset();
        double _xMinPadding();
        double _xMaxPadding();
        bool _reversed();
        System.Nullable<double> _minDistanceInDimensionValues();
        /// <summary>
        /// Baseline as a non-nullable double. _yAxisDirection and _yPositive take an optional
        /// nullable value defaulting to null.
        /// </summary>
        double _getBaseLineValue();
        double _xAxisDirection(double value);
        double _yAxisDirection(System.Nullable<double> value=default);
        bool _yPositive(System.Nullable<double> value=default);
        System.Collections.Generic.List<RotatedRectangle> _getLayoutShapes();
        GrapeCity.DataVisualization.Options.ShowNulls _showNulls();
        GrapeCity.DataVisualization.Options.ShowNulls _showNaNs();
        double _innerRadius();
        double _sweep();
        double _startAngle();
        IPoint2 _getCenter();
        void _setCenter(IPoint2 center);
        double Cx();
        double Cy();
        void _initAxis();
        /// <summary>
        /// Takes a renderer, unlike _initAxis, so scale setup can use rendering measurements.
        /// </summary>
        void _initAxisScale(IChartRenderer renderer);
        IRegion _getClippingRegion();
        IRectangle _getOutlineRectangle();
        bool _isPercentage();
        bool _isStack();
        IValueFormatter _stringFormatting();
        bool showSymbol();
        IAxisView _xAxisView();
        IAxisView _yAxisView();
        IAxisView _horizontalAxisView();
        IAxisView _verticalAxisView();
        ICartesianCoordinateSystemView _cartesianCoordinateSystemView();
        IInterfaceQueryable _pointViewLayouter{get;}
    }
    internal interface ILayoutIndexed:IHitItem
    {
        int Index{get;set;}
    }
    /// <summary>
    /// Returns an IGraphicsShape for one point view, the same type IPointView._getBackgroundShape
    /// returns.
    /// </summary>
    internal interface IBackgroundLayout
    {
        IGraphicsShape _layoutBackground(IPointView pointView);
    }
    /// <summary>
    /// Point view. It returns its data model and series view, has a settable x position, overlay
    /// item views, background shape and rendering, and display values. Filter state includes
    /// _setFilter, a nullable _dataScaleFilteredType and valueIsOutOfAxesRange.
    /// </summary>
    internal interface IPointView:IPointView2,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,IHoverable,IAdornerView,ISelectionView,IIdentifiableView,IConditionalFormattingTarget,ILegendColorAccessor,ILegendShapeAccessor,ILegendSizeAccessor,ILegendLightnessAccessor,ILegendBackgroundColorAccessor,IRuleActionSetter,IAnimatable,IAnnotatable,IAnnotationTarget,IHitTestable3,IAnnotationHost,IPlotDefinitionProvider,IBoundable,IBoundingRectangleProvider,IEvaluationContext,ITokenValueProvider,IIdentifierResolver,ITemplateFormatter,ISwapAxesProvider,IAxisModeProvider
    {
        CartesianPointData _getCartesianPointDataModel();
        ICartesianSeriesView _getCartesianSeriesView();
        int _index();
        double _getXPos();
        void _setXPos(double x);
        System.Collections.Generic.List<IOverlayView3> _overlayItemViews();
        bool _reversed();
        System.Collections.Generic.List<ITrackerRenderable> _tracker();
        IGraphicsShape _getBackgroundShape();
        void _renderBackground(IChartRenderer renderer,IRenderContext context);
        bool _isPositive();
        IBorderRadius _getStyleBorderRadius();
        bool valueIsOutOfAxesRange{get;set;}
        bool showSymbol();
        System.Nullable<GrapeCity.DataVisualization.Chart._DataScaleFilteredType> _dataScaleFilteredType{get;set;}
        IRectangle _getOutlineRectangle();
        void _resetLayout();
        void _setPreviousDisplayValue(System.Nullable<double> value);
        void _setDisplayValue(System.Nullable<double> value);
        System.Nullable<double> _value();
        System.Nullable<double> _getXValueIndex();
        ChartValue _getXValue();
        void _setXDimensionValue(IDimensionValue value);
        bool _isRangePointView();
        IPreviousValue _getDisplayValue();
        /// <summary>
        /// The flag is passed through; the returned list may contain nulls.
        /// </summary>
        System.Collections.Generic.List<System.Nullable<double>> _getYValues(bool flag);
        void _setFilter(bool filtered);
    }
}
