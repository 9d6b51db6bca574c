/*
 * Positions an annotation label against the chart element it is attached to. Binding asks a
 * provider for one of two attachment agents, looked up by name, and falls back to the base class
 * when neither is found. Layout then checks the agent's type and calls DrawDonut for donut
 * segments or DrawRectangle for rectangular elements. Each of these computes an anchor point and
 * direction vectors from the stored position and placement and passes them to ApplyAttachmentInfo.
 * The overridden point method picks the label's own reference point after transforming it by the
 * given matrix: either its centre or the edge midpoint farthest along, or against, the y
 * direction.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AnnotationLabel2 :  ConnectorFrame, IAnnotationPositionModel, IInterfaceQueryable
    {
        /// <summary>
        /// Backing field for position. The constructor sets it to value 2. Value 0 means centring
        /// in every layout method, and value 1 chooses the y direction (rather than its reverse) in
        /// the point method.
        /// </summary>
        private AnnotationPosition currentPosition;

        /// <summary>
        /// Backing field for placement. DrawRectangle reads it only when position is not 0, and the
        /// constructor starts it at value 0.
        /// </summary>
        private Placement currentPlacement;

        /// <summary>
        /// Builds a new label that carries the source's position, placement, attachment agent and
        /// offsets. Width and height grow by the source's stroke width, so a 10×4 label with a
        /// stroke of 1 gives an 11×5 template. rotate and relativeRotate are rescaled rather than
        /// copied: each non-null value is multiplied by a factor from EmbeddedArrays and then
        /// divided by π, and a null value stays null.
        /// </summary>
        public static AnnotationLabel2 _createTemplateFrom(AnnotationLabel2 source)
        {
            AnnotationLabel2 template = new AnnotationLabel2(){position = source.position, placement = source.placement};
            template._bindAttachmentAgent(source._attachmentAgent());
            template.width = source.width + source.GetStrokeWidth();
            template.height = source.height + source.GetStrokeWidth();
            double? rotate = source.rotate;
            AnnotationLabel2 rotateTarget = template;
            double? convertedRotate;
            if (rotate != null)
            {
                var rotateValue = source.rotate;
                // The same table factor is used again for relativeRotate below, so both angles are
                // converted the same way.
                double factor = EmbeddedArrays.GetInt(78);
                double? scaled = rotateValue * factor;
                convertedRotate = scaled / MathHelper.PI;
            }
            else
            {
                rotate = default(double?);
                convertedRotate = rotate;
            }
            rotateTarget.rotate = convertedRotate;
            double? relativeRotate = source.relativeRotate;
            AnnotationLabel2 relativeTarget = template;
            double? convertedRelativeRotate;
            if (relativeRotate != null)
            {
                var relativeValue = source.relativeRotate;
                double factor = EmbeddedArrays.GetInt(78);
                double? scaled = relativeValue * factor;
                convertedRelativeRotate = scaled / MathHelper.PI;
            }
            else
            {
                relativeRotate = default(double?);
                convertedRelativeRotate = relativeRotate;
            }
            relativeTarget.relativeRotate = convertedRelativeRotate;
            template.xOffset = source.xOffset;
            template.yOffset = source.yOffset;
            return template;
        }

        /// <summary>
        /// The setter writes only when the value changes and triggers nothing else, so a new
        /// placement takes effect at the next DrawRectangle call.
        /// </summary>
        public Placement placement
        {
            get
            {
                return this.currentPlacement;
            }

            set
            {
                if (this.currentPlacement != value)
                {
                    this.currentPlacement = value;
                }
            }
        }

        public AnnotationPosition position
        {
            get
            {
                return this.currentPosition;
            }

            set
            {
                if (this.currentPosition != value)
                {
                    this.currentPosition = value;
                }
            }
        }

        /// <summary>
        /// Passes null for all three base-constructor arguments, then starts with position value 2
        /// and placement value 0.
        /// </summary>
        public AnnotationLabel2() : base(default(double?), default(double?), default(double?))
        {
            this.currentPosition = (AnnotationPosition)2;
            this.currentPlacement = (Placement)0;
        }

        /// <summary>
        /// Answers with itself for one specific interface name and passes every other name to the
        /// base implementation.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == "__n7a1ca40b5e14f654c4abea2d")
            {
                return this;
            }
            return base.queryInterface(interfaceName);
        }

        /// <summary>
        /// Returns the label's own reference point in the space of the given matrix. Width and
        /// height come from _getMatrixTransformInfo read as an IPositionedShape. With position 0,
        /// the untransformed centre is transformed: a 40×20 label gives (20, 10) before the matrix
        /// is applied. Any other position transforms the edge midpoints first and then takes the
        /// extreme one.
        /// </summary>
        protected override IPoint2 __neac246d156cce3167223053c(PointAttachmentInfo info, ITransformMatrix matrix)
        {
            IPositionedShape shape = this._getMatrixTransformInfo() as IPositionedShape;
            double shapeWidth = shape._getWidth();
            double shapeHeight = shape._getHeight();
            AnnotationPosition position = this.currentPosition;
            if ((int)position == 0)
            {
                return TransformHelper._transformPoint(matrix, GeometryFactory.buildPoint(shapeWidth / 2d, shapeHeight / 2d), null);
            }
            else if ((int)position == 1)
            {
                // Position 1 picks the midpoint farthest along info.yDir.
                List<IPoint2> points = TransformHelper._transformPoints(matrix, this.GetEdgeMidpoints());
                List<double> xs = points.Select(p => p.x).ToList();
                List<double> ys = points.Select(p => p.y).ToList();
                Vector2D farthest = PointCalculator._farthestPoint(xs, ys, info.yDir);
                return GeometryFactory.buildPoint(farthest.X, farthest.Y);
            }
            // Every position other than 0 and 1 lands here and uses the reversed y direction, so
            // the chosen midpoint is on the opposite side from the position 1 case.
            List<IPoint2> transformed = TransformHelper._transformPoints(matrix, this.GetEdgeMidpoints());
            List<double> xValues = transformed.Select(p => p.x).ToList();
            List<double> yValues = transformed.Select(p => p.y).ToList();
            Vector2D opposite = PointCalculator._farthestPoint(xValues, yValues, info.yDir._reverse());
            return GeometryFactory.buildPoint(opposite.X, opposite.Y);
        }

        /// <summary>
        /// Queries two named agents in order and binds the first non-null one. The base binding
        /// runs only when the provider is null or offers neither agent.
        /// </summary>
        public override IAttachmentAgent BindAgent(IAttachmentAgentProvider provider)
        {
            if (provider != null)
            {
                IAttachmentAgent agent = provider._queryAttachmentAgent(ResourceStrings.LookupString("", 61725), this);
                if (agent != null)
                {
                    this._bindAttachmentAgent(agent);
                    return agent;
                }
                agent = provider._queryAttachmentAgent(ResourceStrings.LookupString("", 60772), this);
                if (agent != null)
                {
                    this._bindAttachmentAgent(agent);
                    return agent;
                }
            }
            return base.BindAgent(provider);
        }

        /// <summary>
        /// The donut test comes first, and any other AttachmentBase goes to DrawRectangle. Each
        /// route draws only when the agent returns info for this label. The base layout runs only
        /// for agents of neither type.
        /// </summary>
        protected override void LayoutAttachment(IChartRenderer renderer, IAttachmentAgent agent, IRenderContext context)
        {
            if (agent is DonutAttachmentAgentBase)
            {
                DonutAttachmentInfo donutInfo = (agent as DonutAttachmentAgentBase).donutAttachmentInfo(this);
                if (donutInfo != null)
                {
                    this.DrawDonut(donutInfo);
                    return;
                }
            }
            else if (agent is AttachmentBase)
            {
                RectAttachmentInfo rectInfo = (agent as AttachmentBase).rectAttachmentInfo(this);
                if (rectInfo != null)
                {
                    this.DrawRectangle(rectInfo);
                    return;
                }
            }
            else
            {
                base.LayoutAttachment(renderer, agent, context);
            }
        }

        /// <summary>
        /// Anchors the label at the middle of a donut segment's sweep. For position 0, the radius
        /// moves halfway toward the inner radius: radius 100 with innerRadius 60 gives 80. Any
        /// other position anchors on the outer radius. xDir is the tangent (angle + π/2) and yDir
        /// is the radial direction.
        /// </summary>
        protected void DrawDonut(DonutAttachmentInfo info)
        {
            Vector2D perpendicular = default(Vector2D), xDir = default(Vector2D), yDir = default(Vector2D);
            AnnotationPosition position = this.currentPosition;
            // Mid-angle of the segment: startAngle 0 with a sweep of π/2 gives π/4.
            double angle = info.startAngle + info.sweep / 2d;
            double radius = info.radius;
            IPoint2 anchor = null;
            if ((int)position == 0)
            {
                radius -= (radius - info.innerRadius) / 2d;
                anchor = GeometryFactory.buildPoint(info.center.x + radius * MathHelper.cos(angle), info.center.y + radius * MathHelper.sin(angle));
            }
            else
            {
                anchor = GeometryFactory.buildPoint(info.center.x + radius * MathHelper.cos(angle), info.center.y + radius * MathHelper.sin(angle));
            }
            Vector2D radial = VectorFactory._buildVector(MathHelper.cos(angle), MathHelper.sin(angle));
            perpendicular = VectorFactory._buildVector(MathHelper.cos(angle + MathHelper.PI / 2d), MathHelper.sin(angle + MathHelper.PI / 2d));
            // xDir and yDir are captured before the swap and the reversals. Only the last two
            // vectors passed on reflect swapAxes, xReversed and yReversed.
            xDir = perpendicular;
            yDir = radial;
            if (info.swapAxes)
            {
                Vector2D swap = radial;
                radial = perpendicular;
                perpendicular = swap;
            }
            radial = (info.xReversed ? true : false) ? radial._reverse() : radial;
            perpendicular = (info.yReversed ? true : false) ? perpendicular._reverse() : perpendicular;
            this.ApplyAttachmentInfo(new PointAttachmentInfo(anchor, xDir, yDir, radial, perpendicular));
        }

        /// <summary>
        /// Anchors the label on a rectangle given by its corners. edgeX runs from leftBottom to
        /// rightBottom and edgeY from leftBottom to leftTop, and these two are always passed on as
        /// the last pair of vectors. Position 0 anchors at the centre and uses AutoXDir and
        /// AutoYDir when present, otherwise the edges. Any other position takes its directions from
        /// placement and anchors at the attachment point farthest along yDir.
        /// </summary>
        protected void DrawRectangle(RectAttachmentInfo info)
        {
            Vector2D farthest = default(Vector2D);
            AnnotationPosition position = this.currentPosition;
            Placement placement = this.currentPlacement;
            // With leftBottom (0,0), rightBottom (50,0) and leftTop (0,30), edgeX is (50,0), edgeY
            // is (0,30), and the position 0 anchor is (25,15).
            Vector2D edgeX = VectorFactory._buildVector(info.rightBottom.x - info.leftBottom.x, info.rightBottom.y - info.leftBottom.y);
            Vector2D edgeY = VectorFactory._buildVector(info.leftTop.x - info.leftBottom.x, info.leftTop.y - info.leftBottom.y);
            Vector2D xDir = null;
            Vector2D yDir = null;
            List<IPoint2> corners = ChartGeometryHelpers.getRectangleAttachmentPoints(info);
            // Starts at the origin. Position 0 overwrites its coordinates in place, and the other
            // branch replaces it.
            IPoint2 anchor = GeometryFactory.buildPoint(0d, 0d);
            List<double> xs = null;
            List<double> ys = null;
            if ((int)position == 0)
            {
                xDir = (info.AutoXDir != null ? true : false) ? info.AutoXDir : edgeX;
                yDir = (info.AutoYDir != null ? true : false) ? info.AutoYDir : edgeY;
                anchor.x = (info.leftTop.x + info.rightBottom.x) / 2d;
                anchor.y = (info.leftTop.y + info.rightBottom.y) / 2d;
            }
            else
            {
                switch (placement)
                {
                    // In both Auto branches, xDir ends as AutoXDir when set (else edgeX) and yDir
                    // as AutoYDir when set (else edgeY).
                    case Placement.Auto:
                        if (info.AutoXDir != null ? true : false)
                        {
                            xDir = (info.AutoXDir != null ? true : false) ? info.AutoXDir : edgeX;
                            yDir = (info.AutoYDir != null ? true : false) ? info.AutoYDir : edgeY;
                        }
                        else
                        {
                            xDir = edgeX;
                            yDir = (info.AutoYDir != null ? true : false) ? info.AutoYDir : edgeY;
                        }
                        break;
                    // The remaining placements use fixed axis vectors that do not depend on the
                    // rectangle's edges. For example, Bottom uses yDir (0,1) and xDir (1,0), and
                    // Left uses yDir (1,0).
                    case Placement.Top:
                        yDir = VectorFactory._buildVerticalVector();
                        xDir = VectorFactory._buildHorizontalVector();
                        break;
                    case Placement.Left:
                        yDir = VectorFactory._buildVector(1d, 0d);
                        xDir = VectorFactory._buildVerticalVector();
                        break;
                    case Placement.Right:
                        yDir = VectorFactory._buildHorizontalVector();
                        xDir = VectorFactory._buildVector(0d, 1d);
                        break;
                    case Placement.Bottom:
                        yDir = VectorFactory._buildVector(0d, 1d);
                        xDir = VectorFactory._buildVector(1d, 0d);
                        break;
                    default:
                        break;
                }
                xs = corners.Select(p => p.x).ToList();
                ys = corners.Select(p => p.y).ToList();
                // The anchor is the attachment point that lies farthest in the yDir direction.
                farthest = PointCalculator._farthestPoint(xs, ys, yDir);
                anchor = GeometryFactory.buildPoint(farthest.X, farthest.Y);
            }
            this.ApplyAttachmentInfo(new PointAttachmentInfo(anchor, xDir, yDir, edgeX, edgeY));
        }
    }
}
