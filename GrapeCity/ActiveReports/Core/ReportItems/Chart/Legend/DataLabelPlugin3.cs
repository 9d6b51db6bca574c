/*
 * Decides whether a plot gets stacked or clustered data labels, and computes where each label
 * attaches to its point. DataLabelPlugin3 checks the plot kind, the scope and the plot type,
 * resolves an IDataLabelPlacement from the plugin arguments, and passes the plot and placement to
 * StackClusterLabelBuilder. The two attachment agents keep a point view, that placement and a
 * junction shape. Their pointAttachmentInfo picks an anchor on a donut sector or on annotation
 * bounds and builds axis direction vectors. It also sets the junction shape's angle and layouter
 * on each call, then returns a DataLabelPosition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
/// <summary>
/// Plugin entry point; its name, type and priority are fixed in the constructor and have only
/// private setters.
/// </summary>
internal class DataLabelPlugin3 : IDataLabelDefinitionBuilder, IInterfaceQueryable, IPluginInfo {
  private string nameValue;
  private string typeValue;
  private double priorityValue;
  /// <summary>
  /// Identity values come from resource lookups and an embedded table, so they never vary between
  /// instances.
  /// </summary>
  public DataLabelPlugin3() {
    name=ResourceStrings.LookupString("",63702);
    type=ResourceStrings.LookupString("",60677);
    priority=EmbeddedArrays.GetDouble(29);
    return;
  }
  private bool IsHierarchical(IPlotDefinition plot) {
    return plot._getEncodingsDefinition() is HierarchicalEncodingDefinition;
  }
  /// <summary>
  /// The checks run from cheapest to most specific, and any failure returns null so no label
  /// definition is produced; only series or hierarchical plots that pass every check get a
  /// StackClusterLabelBuilder.
  /// </summary>
  public IDataLabelDefinition _buildDataLabelDefinition(IPlotDefinition plot,DataLabelModel model,IPlugin plugin) {
    if(!(plot is SeriesDefinition) && !IsHierarchical(plot)) {
      return null;
    }
    // A null model scope passes; a non-null scope must equal one of two resource strings.
    if((model.scope!=null)&&ResourceStrings.LookupString("",61404)!=(model.scope)&&ResourceStrings.LookupString("",58857)!=(model.scope)) {
      return null;
    }
    if(ResourceStrings.LookupString("",59382)==(plot._getType())||ResourceStrings.LookupString("",59790)==(plot._getType())||ResourceStrings.LookupString("",59112)==(plot._getType())) {
      return null;
    }
    // With no plugin, options is null, strictMode stays null and DataLabel2 receives a null
    // option.
    IChartOption options=(plugin!=null)?(plugin.arguments):(null);
    System.Nullable<bool> strictMode=(!(options is IStrictModeOption))?(null):(((IStrictModeOption)options)._strictMode);
    // Arguments that already implement IDataLabelPlacement are used as is; otherwise a DataLabel2
    // wraps option() and the strict-mode flag, which is null unless the arguments implement
    // IStrictModeOption.
    IDataLabelPlacement placement=(!(options is IDataLabelPlacement))?(new DataLabel2(options!=null?(options.option()):(null),strictMode)):((IDataLabelPlacement)options);
    // The resolved placement carries its own scope, so it is filtered by the same two accepted
    // values as the model scope.
    if((placement.scope!=null)&&ResourceStrings.LookupString("",61404)!=(placement.scope)&&ResourceStrings.LookupString("",58857)!=(placement.scope)) {
      return null;
    }
    return new StackClusterLabelBuilder(plot,placement);
  }
  public string name {
    get {
      return nameValue;
    }
    private set {
      nameValue=value;
    }
  }
  public string type {
    get {
      return typeValue;
    }
    private set {
      typeValue=value;
    }
  }
  public double priority {
    get {
      return priorityValue;
    }
    private set {
      priorityValue=value;
    }
  }
  /// <summary>
  /// Returns this for either of two interface names and null for anything else, including null.
  /// </summary>
  public IInterfaceQueryable queryInterface(string interfaceName) {
    if(interfaceName==ResourceStrings.LookupString("",61034)||interfaceName==ResourceStrings.LookupString("",63028)) {
      return this;
    }
    return null;
  }
  /// <summary>
  /// Shared instance, created once when the type is initialised.
  /// </summary>
  public static readonly DataLabelPlugin3 defaultPlugin=new DataLabelPlugin3();
}
/// <summary>
/// Attaches labels to donut sectors, in polar coordinates of angle and radius.
/// </summary>
internal class PolarDataLabelAttachment<T0> : PointAttachmentAgent where T0 : DonutPointView {
  private readonly IPointView2 pointView;
  private readonly IDataLabelPlacement placement;
  private readonly IJunctionShape junctionShape;
  protected IPointView2 GetSeriesView() {
    return pointView;
  }
  /// <summary>
  /// The result depends only on the stored view; item is ignored.
  /// </summary>
  public override bool _filter(IInterfaceQueryable item) {
    return GetSeriesView() is DonutPointView;
  }
  /// <summary>
  /// Views that are not DonutPointView yield no attachment.
  /// </summary>
  public override PointAttachmentInfo pointAttachmentInfo(IInterfaceQueryable item) {
    if(pointView is DonutPointView) {
      DonutPointView donut=pointView as DonutPointView;
      return ComputeAttachment(donut,placement.xPlacement,placement.yPlacement,placement.angle);
    }
    return null;
  }
  public PolarDataLabelAttachment(IPointView2 view,IDataLabelPlacement labelPlacement,IJunctionShape shape) {
    pointView=view;
    placement=labelPlacement;
    junctionShape=shape;
    return;
  }
  private PointAttachmentInfo ComputeAttachment(DonutPointView donut,GrapeCity.DataVisualization.Options.DataLabelAxisPlacement xPlacement,GrapeCity.DataVisualization.Options.DataLabelAxisPlacement yPlacement,GrapeCity.DataVisualization.Options.DataLabelAngleType angleType) {
    // Hidden sectors get no label position.
    if(!donut._isVisible()) {
      return null;
    }
    // The default angle and radius combine the sector's start and sweep, and its outer and inner
    // radii, each divided by the same embedded constant.
    double angle=donut._getStartAngle()+donut._getSweepAngle()/EmbeddedArrays.GetDouble(24);
    double radius=(donut._getRadius()+donut._getInnerRadius())/EmbeddedArrays.GetDouble(24);
    bool swapped=donut._getSwapAxes();
    double xPosition=LabelAxisHelper.xAxisPositionValue(donut,xPlacement),yPosition=LabelAxisHelper.yAxisPositionValue(donut,yPlacement);
    // A nonzero axis position moves the anchor to a sector edge. Unswapped, positive x selects the
    // outer radius and negative x the inner radius. Swapped, x moves the angle to the end or the
    // start instead.
    if(xPosition!=EmbeddedArrays.GetDouble(0)) {
      if(xPosition>EmbeddedArrays.GetDouble(0)) {
        if(!swapped) {
          radius=donut._getRadius();
        }
        else {
          angle=donut._getStartAngle()+donut._getSweepAngle();
        }
      }
      else {
        if(!swapped) {
          radius=donut._getInnerRadius();
        }
        else {
          angle=donut._getStartAngle();
        }
      }
    }
    // The y axis mirrors the x rule with the roles reversed. Example: unswapped, x positive and y
    // negative give the outer radius at the start angle.
    if(yPosition!=EmbeddedArrays.GetDouble(0)) {
      if(yPosition>EmbeddedArrays.GetDouble(0)) {
        if(swapped) {
          radius=donut._getRadius();
        }
        else {
          angle=donut._getStartAngle()+donut._getSweepAngle();
        }
      }
      else {
        if(swapped) {
          radius=donut._getInnerRadius();
        }
        else {
          angle=donut._getStartAngle();
        }
      }
    }
    // A zero radius can occur when the inner radius is zero and the inner edge was chosen; it is
    // replaced by an embedded fallback value before the point is computed.
    if(radius==EmbeddedArrays.GetDouble(0)) {
      radius=EmbeddedArrays.GetDouble(61);
    }
    IPoint2 anchor=donut._getPointCoordOnDonutShape(angle,radius);
    // xDirection points along the radius at the chosen angle, and yDirection is that direction
    // turned by PI over the embedded constant. A swap exchanges them, and each is reversed when
    // its axis's far direction is negative.
    Vector2D xDirection=VectorFactory._buildVector(MathHelper.cos(angle),MathHelper.sin(angle)),yDirection=VectorFactory._buildVector(MathHelper.cos(angle+MathHelper.PI/EmbeddedArrays.GetDouble(24)),MathHelper.sin(angle+MathHelper.PI/EmbeddedArrays.GetDouble(24)));
    if(swapped) {
      Vector2D temp=yDirection;
      yDirection=xDirection;
      xDirection=temp;
    }
    if(LabelAxisHelper.xAxisFarDirection(donut)<EmbeddedArrays.GetDouble(0)) {
      xDirection=xDirection._reverse();
    }
    if(LabelAxisHelper.yAxisFarDirection(donut)<EmbeddedArrays.GetDouble(0)) {
      yDirection=yDirection._reverse();
    }
    DataLabelPosition position;
    // Every angle type except one embedded value rotates the label axes with the radial direction;
    // that one value keeps them horizontal and vertical and records radialAngle instead.
    if((int)angleType!=EmbeddedArrays.GetInt(2)) {
      Vector2D labelX=VectorFactory._buildVector(MathHelper.cos(angle),MathHelper.sin(angle)),labelY=VectorFactory._buildVector(MathHelper.cos(angle-MathHelper.PI/EmbeddedArrays.GetDouble(24)),MathHelper.sin(angle-MathHelper.PI/EmbeddedArrays.GetDouble(24)));
      double baseAngle=labelX._angle(VectorFactory._buildHorizontalVector());
      double rotation=EmbeddedArrays.GetDouble(0);
      // The extra turn applies when exactly one of two holds: the angle type matches the first
      // embedded value, or the axes are swapped.
      if(LabelAxisHelper.xor((int)angleType==EmbeddedArrays.GetInt(0),swapped)) {
        rotation-=MathHelper.PI/EmbeddedArrays.GetDouble(24);
      }
      // If the rotated text axis would point leftwards (negative cosine), turning it by PI keeps
      // the label from being drawn upside down.
      if(MathHelper.cos(baseAngle+rotation)<EmbeddedArrays.GetDouble(0)) {
        rotation+=MathHelper.PI;
      }
      // The junction shape is changed here as a side effect, so its angle and layouter follow the
      // most recent computation.
      junctionShape._setAngle(rotation);
      junctionShape._setJunctionLayouter(new AngledJunctionLayouter(placement,junctionShape));
      position=new DataLabelPosition(anchor,labelX,labelY,xDirection,yDirection);
    }
    else {
      junctionShape._setJunctionLayouter(new RadialJunctionLayouter(placement,junctionShape));
      position=new DataLabelPosition(anchor,VectorFactory._buildHorizontalVector(),VectorFactory._buildVerticalVector(),xDirection,yDirection);
      position.radialAngle=angle;
    }
    position.swapped=swapped;
    position.xposition=xPosition;
    position.yposition=yPosition;
    return position;
  }
}
/// <summary>
/// Attaches labels to cartesian points using their annotation bounds, rotated about the plot
/// center.
/// </summary>
internal class CartesianDataLabelAttachment<T0> : PointAttachmentAgent where T0 : IPointView {
  private readonly T0 point;
  private readonly IDataLabelPlacement placement;
  private readonly IJunctionShape junctionShape;
  public CartesianDataLabelAttachment(T0 view,IDataLabelPlacement labelPlacement,IJunctionShape shape) {
    point=view;
    placement=labelPlacement;
    junctionShape=shape;
    return;
  }
  /// <summary>
  /// Walks from the point through its series and group views to the plot view.
  /// </summary>
  protected CartesianPlotView3 GetPlotView(T0 view) {
    return view._getCartesianSeriesView()._getCartesianGroupView()._getCartesianPlotView();
  }
  /// <summary>
  /// Acceptance depends only on the plot's axisMode, compared with embedded values; item is
  /// ignored.
  /// </summary>
  public override bool _filter(IInterfaceQueryable item) {
    T0 current=point;
    GrapeCity.DataVisualization.Options.AxisMode mode=current._getPlotDefinition()._plotConfigOption.axisMode;
    if((int)mode==EmbeddedArrays.GetInt(2)) {
      return EmbeddedArrays.GetInt(1)!=0;
    }
    return (int)mode==EmbeddedArrays.GetInt(1);
  }
  public override PointAttachmentInfo pointAttachmentInfo(IInterfaceQueryable item) {
    return ComputeAttachment(point,placement.xPlacement,placement.yPlacement,placement.angle);
  }
  /// <summary>
  /// The angle is that of the vector from the plot center to the point center. When the two
  /// coincide, that vector has no direction, so the angle is taken from the radial vertical axis's
  /// start and sweep. That fallback assumes the vertical axis view implements IRadialAxisView.
  /// </summary>
  private double ComputeRotationAngle(T0 view,IPoint2 center) {
    CartesianPlotView3 plotView=GetPlotView(view);
    IPoint2 plotCenter=plotView._getCenter();
    double angle;
    if(!center.equalsWith(plotCenter)) {
      angle=VectorFactory._buildVector(center.x-plotCenter.x,center.y-plotCenter.y)._angle(VectorFactory._buildHorizontalVector());
    }
    else {
      IRadialAxisView axis=plotView._verticalAxisView() as IRadialAxisView;
      double middle=axis._startAngle()+axis._sweep/EmbeddedArrays.GetDouble(24);
      angle=VectorFactory._buildVector(MathHelper.cos(middle),MathHelper.sin(middle))._angle(VectorFactory._buildHorizontalVector());
    }
    return angle;
  }
  private PointAttachmentInfo ComputeAttachment(T0 view,GrapeCity.DataVisualization.Options.DataLabelAxisPlacement xPlacement,GrapeCity.DataVisualization.Options.DataLabelAxisPlacement yPlacement,GrapeCity.DataVisualization.Options.DataLabelAngleType angleType) {
    IRectangle bounds=GetAnnotationBounds(view);
    IPoint2 anchor=bounds.center;
    double angle=ComputeRotationAngle(view,bounds.center);
    bool swapped=view._getSwapAxes();
    double xPosition=LabelAxisHelper.xAxisPositionValue((IPointView2)view,xPlacement),yPosition=LabelAxisHelper.yAxisPositionValue((IPointView2)view,yPlacement);
    // Same edge rule as the polar case, on a rectangle. Unswapped, positive x moves to the right
    // edge and negative x to the left. Swapped, x moves y to the bottom or top.
    if(xPosition!=EmbeddedArrays.GetDouble(0)) {
      if(xPosition>EmbeddedArrays.GetDouble(0)) {
        if(!swapped) {
          anchor.x=bounds.right;
        }
        else {
          anchor.y=bounds.bottom;
        }
      }
      else {
        if(!swapped) {
          anchor.x=bounds.left;
        }
        else {
          anchor.y=bounds.top;
        }
      }
    }
    if(yPosition!=EmbeddedArrays.GetDouble(0)) {
      if(yPosition>EmbeddedArrays.GetDouble(0)) {
        if(swapped) {
          anchor.x=bounds.right;
        }
        else {
          anchor.y=bounds.bottom;
        }
      }
      else {
        if(swapped) {
          anchor.x=bounds.left;
        }
        else {
          anchor.y=bounds.top;
        }
      }
    }
    // The edge-adjusted anchor is rotated about the bounds center by the same angle, so it lines
    // up with the direction vectors built next.
    Matrix2D matrix=new Matrix2D(null);
    ((ITransformMatrix)(matrix)).translate(bounds.center.x-bounds.center.x,bounds.center.y-bounds.center.y);
    ((ITransformMatrix)(matrix)).rotate(angle,bounds.center);
    anchor=TransformHelper._transformPoint(matrix,anchor,null);
    Vector2D xDirection=VectorFactory._buildVector(MathHelper.cos(angle),MathHelper.sin(angle)),yDirection=VectorFactory._buildVector(MathHelper.cos(angle+MathHelper.PI/EmbeddedArrays.GetDouble(24)),MathHelper.sin(angle+MathHelper.PI/EmbeddedArrays.GetDouble(24)));
    if(swapped) {
      Vector2D temp=yDirection;
      yDirection=xDirection;
      xDirection=temp;
    }
    if(LabelAxisHelper.xAxisFarDirection((IPointView2)view)<EmbeddedArrays.GetDouble(0)) {
      xDirection=xDirection._reverse();
    }
    if(LabelAxisHelper.yAxisFarDirection((IPointView2)view)<EmbeddedArrays.GetDouble(0)) {
      yDirection=yDirection._reverse();
    }
    DataLabelPosition position;
    // Same orientation logic as the polar attachment, with the angle taken from
    // ComputeRotationAngle.
    if((int)angleType!=EmbeddedArrays.GetInt(2)) {
      Vector2D labelX=VectorFactory._buildVector(MathHelper.cos(angle),MathHelper.sin(angle)),labelY=VectorFactory._buildVector(MathHelper.cos(angle-MathHelper.PI/EmbeddedArrays.GetDouble(24)),MathHelper.sin(angle-MathHelper.PI/EmbeddedArrays.GetDouble(24)));
      double baseAngle=labelX._angle(VectorFactory._buildHorizontalVector());
      double rotation=EmbeddedArrays.GetDouble(0);
      if(LabelAxisHelper.xor((int)angleType==EmbeddedArrays.GetInt(0),swapped)) {
        rotation-=MathHelper.PI/EmbeddedArrays.GetDouble(24);
      }
      if(MathHelper.cos(baseAngle+rotation)<EmbeddedArrays.GetDouble(0)) {
        rotation+=MathHelper.PI;
      }
      junctionShape._setAngle(rotation);
      junctionShape._setJunctionLayouter(new AngledJunctionLayouter(placement,junctionShape));
      position=new DataLabelPosition(anchor,labelX,labelY,xDirection,yDirection);
    }
    else {
      junctionShape._setJunctionLayouter(new RadialJunctionLayouter(placement,junctionShape));
      position=new DataLabelPosition(anchor,VectorFactory._buildHorizontalVector(),VectorFactory._buildVerticalVector(),xDirection,yDirection);
      position.radialAngle=angle;
    }
    position.swapped=swapped;
    position.xposition=xPosition;
    position.yposition=yPosition;
    return position;
  }
}
/// <summary>
/// Extends the attachment info with the swap flag, both axis position values and radialAngle, which
/// is set only in the non-rotating branch and otherwise keeps its default of zero.
/// </summary>
internal class DataLabelPosition : PointAttachmentInfo {
  private bool isSwapped;
  private double xPositionValue,yPositionValue,radialAngleValue;
  public bool swapped {
    set {
      isSwapped=value;
      return;
    }
    get {
      return isSwapped;
    }
  }
  public double xposition {
    set {
      xPositionValue=value;
      return;
    }
    get {
      return xPositionValue;
    }
  }
  public double yposition {
    set {
      yPositionValue=value;
      return;
    }
    get {
      return yPositionValue;
    }
  }
  public double radialAngle {
    set {
      radialAngleValue=value;
      return;
    }
    get {
      return radialAngleValue;
    }
  }
  public DataLabelPosition(IPoint2 anchor,Vector2D labelX,Vector2D labelY,Vector2D xDirection,Vector2D yDirection):base(anchor,labelX,labelY,xDirection,yDirection) {
  }
}
}
