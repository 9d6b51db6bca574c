/*
 * Lays out and draws a rectangular annotation box attached to a chart element. Layout starts in
 * LayoutAttachment, which turns the agent's rectangle corners into an anchor point and axis
 * vectors. ApplyPlacement then stores the connection point, rotation, scale and size on the shared
 * transform info and creates matrixSource. UpdateJunction derives the junction point and rebuilds
 * matrixSource, which the bounds, the shape path and RenderContent all read. The box size is the
 * content size plus inner padding, stroke width and outer padding, and offsetAngle carries the
 * attachment direction from ApplyPlacement to later UpdateJunction calls.
 */
using System.Collections.Generic;
using ac = GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartAnnotation : SizedBox, IBoundingRectangleProvider2, IInterfaceQueryable
    {
        /// <summary>
        /// Outer padding adds to the box outside the stroke, and inner padding adds to the content
        /// size inside the drawn rectangle; a null argument in the constructor is replaced by a
        /// padding built with no side values.
        /// </summary>
        protected PaddingOption OuterPadding;
        protected PaddingOption InnerPadding;
        /// <summary>
        /// Position and Placement are not fixed after construction: ApplyRectAttachment rewrites
        /// both when Placement is Auto.
        /// </summary>
        protected ac.AnnotationPosition Position;
        protected ac.Placement Placement;

        private ac.AnnotationAlign _vAlign;
        private ac.AnnotationAlign _hAlign;
        /// <summary>
        /// Angle of the attachment's x direction against the horizontal, already shifted by π when
        /// mirrored; ApplyPlacement sets it, and UpdateJunction uses it to split the attachment's
        /// own rotation from any extra rotation.
        /// </summary>
        private double offsetAngle;

        public ChartAnnotation(PaddingOption margin, PaddingOption padding,
            ac.AnnotationPosition position = ac.AnnotationPosition.Outside,
            ac.Placement placement = ac.Placement.Auto,
            ac.AnnotationAlign vAlign = ac.AnnotationAlign.Middle,
            ac.AnnotationAlign hAlign = ac.AnnotationAlign.Center
            ) : base(null, null, null)
        {
            OuterPadding = margin ?? PaddingBuilder._buildPadding(null, null, null, null);
            InnerPadding = padding ?? PaddingBuilder._buildPadding(null, null, null, null);


            Position = position;
           
            Placement = placement;
            
            this.vAlign = vAlign;
            this.hAlign = hAlign;

        }

        public ac.AnnotationAlign vAlign
        {
            get { return _vAlign; }
            set { _vAlign = value; }
        }
        public ac.AnnotationAlign hAlign
        {
            get { return _hAlign; }
            set { _hAlign = value; }
        }


        /// <summary>
        /// Each padding getter returns the side's value, or 0 when the padding or that side is
        /// missing, so the size sums never meet null.
        /// </summary>
        protected double GetOuterTop()
        {
            if (OuterPadding != null && OuterPadding.top != null)
            {
                return OuterPadding.top.value;
            }
            return 0;
        }

        protected double GetOuterLeft()
        {
            if (OuterPadding != null && OuterPadding.left != null)
            {
                return OuterPadding.left.value;
            }
            return 0;
        }

        protected double GetOuterRight()
        {
            if (OuterPadding != null && OuterPadding.right != null)
            {
                return OuterPadding.right.value;
            }
            return 0;
        }
        protected double GetOuterBottom()
        {
            if (OuterPadding != null && OuterPadding.bottom != null)
            {
                return OuterPadding.bottom.value;
            }
            return 0;
        }
        protected double GetInnerTop()
        {
            if (InnerPadding != null && InnerPadding.top != null)
            {
                return InnerPadding.top.value;
            }
            return 0;
        }

        protected double GetInnerRight()
        {
            if (InnerPadding != null && InnerPadding.right != null)
            {
                return InnerPadding.right.value;
            }
            return 0;
        }

        protected double GetInnerBottom()
        {
            if (InnerPadding != null && InnerPadding.bottom != null)
            {
                return InnerPadding.bottom.value;
            }
            return 0;
        }

        /// <summary>
        /// Unlike the other padding getters this one is virtual, so a subclass can change the left
        /// inset that GetTotalWidth uses.
        /// </summary>
        protected virtual double GetInnerLeft()
        {
            if (InnerPadding != null && InnerPadding.left != null)
            {
                return InnerPadding.left.value;
            }
            return 0;
        }


        /// <summary>
        /// Width of the drawn rectangle: the content width from the transform info plus left and
        /// right inner padding, e.g. 50 + 4 + 4 = 58.
        /// </summary>
        protected double GetTotalWidth(IPositionedShape info)
        {
            return info._getWidth() + GetInnerLeft() + GetInnerRight();
        }

        protected double GetTotalHeight(IPositionedShape info)
        {
            return info._getHeight() + GetInnerTop() + GetInnerBottom();
        }

        /// <summary>
        /// The "Annotation" id is answered here before the base lookup, so it shadows any base
        /// handling of that id; unmatched ids go to the base class.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string id)
        {
            if (id == "Annotation")
            {
                return ClonedBounds.Pack(this);
            }

            if (id == "")
            {
                return GetTransformedShapePath();
            }
            return base.queryInterface(id);
        }

        /// <summary>
        /// Returns the four corners of the outer box mapped through matrixSource, in the order
        /// (0,0), (w,0), (0,h), (w,h), or null before placement has created the matrix.
        /// UpdateJunction runs first so the matrix matches the current transform info.
        /// </summary>
        private IPolyline GetTransformedShapePath()
        {
            if (matrixSource == null)
            {
                return null;
            }
            var strokeWidth = GetStrokeWidth();
            IPositionedShape info = __transformInfo();
            UpdateJunction(info);

            // Full box extent is the total size plus the whole stroke width (half on each side)
            // plus outer padding; e.g. content 50, inner 4+4, stroke 2 and outer 3+3 give 66.
            var boundWidth = GetTotalWidth(info) + strokeWidth + GetOuterLeft() + GetOuterRight();
            var boundheight = GetTotalHeight(info) + strokeWidth + GetOuterTop() + GetOuterBottom();

            var _transformCurveResult = TransformHelper._transformCurve(
                matrixSource,
                new List<double>() { 0, boundWidth, 0, boundWidth },
                new List<double>() { 0, 0, boundheight, boundheight });



            return PointSeries.Create(_transformCurveResult._xs, _transformCurveResult._ys);
        }

        /// <summary>
        /// Null until ApplyPlacement has created matrixSource; otherwise refreshes the matrix and
        /// returns the axis-aligned box around the transformed outer box.
        /// </summary>
        public IRectangle _getBoundingRectangle()
        {
            if (matrixSource == null)
            {
                return null;
            }
            UpdateJunction(__transformInfo());
            return CalcBoundingRectangle(matrixSource);
        }

        /// <summary>
        /// Maps the outer box corners through p and takes the min and max of x and y, giving an
        /// axis-aligned box that encloses a rotated one; a 20×10 box rotated by 90° gives a 10×20
        /// rectangle.
        /// </summary>
        private IRectangle CalcBoundingRectangle(ITransformMatrix p)
        {
            var strokeWidth = GetStrokeWidth();
            var boundWidth = GetTotalWidth(__transformInfo()) + strokeWidth + GetOuterLeft() + GetOuterRight();
            var boundheight = GetTotalHeight(__transformInfo()) + strokeWidth + GetOuterTop() + GetOuterBottom();

            // If either side is zero, both are zeroed, so the result collapses to a single point
            // instead of a line.
            if (boundWidth == 0 || boundheight == 0)
            {
                boundWidth = boundheight = 0;
            }

            var _transformCurveResult = TransformHelper._transformCurve(
                p,
                new List<double>() { 0, boundWidth, 0, boundWidth },
                new List<double>() { 0, 0, boundheight, boundheight });

            var x = MathHelper.min(ArrayExtensions.toArray<double>(_transformCurveResult._xs));
            var y = MathHelper.min(ArrayExtensions.toArray<double>(_transformCurveResult._ys));

            var width = MathHelper.max(ArrayExtensions.toArray<double>(_transformCurveResult._xs)) - x;
            var height = MathHelper.max(ArrayExtensions.toArray<double>(_transformCurveResult._ys)) - y;

            return GeometryFactory.buildRectangle(x, y, width, height);
        }

        /// <summary>
        /// Stroke width comes from the annotation style, with null or NaN treated as 0 so it never
        /// spoils the size sums.
        /// </summary>
        protected double GetStrokeWidth()
        {
            var strokeWidth = _annotationStyle().strokeWidth;
            if (strokeWidth != null && !NumberUtil.isNaN(strokeWidth))
            {
                return (double)strokeWidth;
            }
            return 0;
        }

        /// <summary>
        /// Finds the anchor point on the box bounds where the junction goes: the center for Center
        /// position, otherwise an edge chosen by Placement and Position, with the other axis set by
        /// the alignment. For example, bounds with left 10, top 20, width 100 and height 40, with
        /// Placement Top, Position Outside and hAlign Right, give (110, 20).
        /// </summary>
        protected IPoint2 GetLabelPosition(ITransformMatrix matrix)
        {
            IRectangle bound = CalcBoundingRectangle(matrix);

            var x = bound.width / 2;
            var y = bound.height / 2;

            var left = bound.left;
            var top = bound.top;

            // Center position ignores Placement and alignment, giving (60, 40) for the bounds
            // above.
            if (Position == ac.AnnotationPosition.Center)
            {
                return GeometryFactory.buildPoint(x + left, y + top);
            }

            switch (Placement)
            {
                case ac.Placement.Top:
                case ac.Placement.Bottom:
                    // Outside on Top uses the top edge and Inside uses the bottom edge; Bottom is
                    // the mirror image.
                    if (Placement == ac.Placement.Top)
                    {
                        if (Position == ac.AnnotationPosition.Outside)
                        {
                            y = 0;
                        }
                        else
                        {
                            y = bound.height;
                        }
                    }
                    else
                    {
                        if (Position == ac.AnnotationPosition.Outside)
                        {
                            y = bound.height;
                        }
                        else
                        {
                            y = 0;
                        }
                    }

                    // Any hAlign other than Left or Right centers horizontally.
                    switch (hAlign)
                    {
                        case ac.AnnotationAlign.Left:
                            x = 0;
                            break;
                        case ac.AnnotationAlign.Right:
                            x = bound.width;
                            break;
                        default:
                            x = bound.width / 2;
                            break;
                    }

                    break;

                case ac.Placement.Left:
                case ac.Placement.Right:
                    if (Placement == ac.Placement.Left)
                    {
                        if (Position == ac.AnnotationPosition.Outside)
                        {
                            x = 0;
                        }
                        else
                        {
                            x = bound.width;
                        }
                    }
                    else
                    {
                        if (Position == ac.AnnotationPosition.Outside)
                        {
                            x = bound.width;
                        }
                        else
                        {
                            x = 0;
                        }
                    }
                    // Any vAlign other than Top or Bottom centers vertically.
                    switch (vAlign)
                    {
                        case ac.AnnotationAlign.Top:
                            y = 0;
                            break;
                        case ac.AnnotationAlign.Bottom:
                            y = bound.height;

                            break;
                        default:
                            y = bound.height / 2;
                            break;
                    }
                    break;
                // Other placements, Auto included, keep the center point computed above.
                default:
                    break;
            }

            return GeometryFactory.buildPoint(x + left, y + top);
        }

        /// <summary>
        /// Rectangle origin inside the box is half the stroke plus outer padding, so a stroke
        /// centered on the rectangle edge stays within the bounds; stroke 2 and outer top 3 give 4.
        /// </summary>
        protected double DrawTop
        {
            get
            {
                return GetStrokeWidth() / 2 + GetOuterTop();
            }
        }
        protected double DrawLeft
        {
            get
            {
                return GetStrokeWidth() / 2 + GetOuterLeft();
            }
        }


        /// <summary>
        /// Prefers an agent that the context supplies for "Annotation" and binds it to this
        /// annotation. If there is none, the base binding is used, and a null context yields null
        /// without binding.
        /// </summary>
        public override IAttachmentAgent BindAgent(IAttachmentAgentProvider context)
        {
            if (context != null)
            {
                var binding = context._queryAttachmentAgent("Annotation", this);
                if (binding != null)
                {
                    _bindAttachmentAgent(binding);
                    return binding;
                }
                return base.BindAgent(context);
            }
            return null;
        }


        /// <summary>
        /// Only agents derived from AttachmentBase that yield rectangle info position the
        /// annotation; otherwise placement is left unchanged.
        /// </summary>
        protected override void LayoutAttachment(IChartRenderer context, IAttachmentAgent binding, IRenderContext renderContext)
        {
            if (binding is AttachmentBase)
            {
                var info = (binding as AttachmentBase).rectAttachmentInfo(this);

                if (info != null)
                {
                    ApplyRectAttachment(info);
                }
            }
        }

        protected void ApplyRectAttachment(RectAttachmentInfo attachmentInfo)
        {
            // The rectangle's bottom edge (left to right) serves as the x direction and its left
            // edge (bottom to top) as the y direction, and both go on to ApplyPlacement.
            Vector2D vector = VectorFactory._buildVector(attachmentInfo.rightBottom.x - attachmentInfo.leftBottom.x, attachmentInfo.rightBottom.y - attachmentInfo.leftBottom.y);
            Vector2D width = VectorFactory._buildVector(attachmentInfo.leftTop.x - attachmentInfo.leftBottom.x, attachmentInfo.leftTop.y - attachmentInfo.leftBottom.y);
            IPoint2 bPoint = GeometryFactory.buildPoint(0, 0);

            if (this.Position == ac.AnnotationPosition.Center)
            {
                bPoint.x = (attachmentInfo.leftTop.x + attachmentInfo.rightBottom.x) / 2;
                bPoint.y = (attachmentInfo.leftTop.y + attachmentInfo.rightBottom.y) / 2;
            }
            else
            {
                // Auto is resolved once and written back: Outside becomes Bottom and anything else
                // becomes Top, and Position is forced to Inside, so later calls see a fixed
                // placement.
                if (this.Placement == ac.Placement.Auto)
                {
                    if (this.Position == ac.AnnotationPosition.Outside)
                    {
                        this.Placement = ac.Placement.Bottom;
                    }
                    else
                    {
                        this.Placement = ac.Placement.Top;
                    }
                    this.Position = ac.AnnotationPosition.Inside;
                }

                // The anchor is a corner or an edge midpoint of the attached rectangle; an
                // alignment that does not belong to the placement's edge leaves it at (0, 0).
                switch (this.Placement)
                {
                    case ac.Placement.Top:
                        switch (this.hAlign)
                        {
                            case ac.AnnotationAlign.Left:
                                bPoint = attachmentInfo.leftTop.clone();
                                break;
                            case ac.AnnotationAlign.Right:
                                bPoint = attachmentInfo.rightTop.clone();
                                break;
                            case ac.AnnotationAlign.Center:
                                bPoint.x = (attachmentInfo.leftTop.x + attachmentInfo.rightTop.x) / 2;
                                bPoint.y = (attachmentInfo.leftTop.y + attachmentInfo.rightTop.y) / 2;
                                break;
                            default:
                                break;
                        }
                        break;
                    case ac.Placement.Right:
                        switch (this.vAlign)
                        {
                            case ac.AnnotationAlign.Top:
                                bPoint = attachmentInfo.rightTop.clone();
                                break;
                            case ac.AnnotationAlign.Bottom:
                                bPoint = attachmentInfo.rightBottom.clone();
                                break;
                            case ac.AnnotationAlign.Middle:
                                bPoint.x = (attachmentInfo.rightTop.x + attachmentInfo.rightBottom.x) / 2;
                                bPoint.y = (attachmentInfo.rightTop.y + attachmentInfo.rightBottom.y) / 2;
                                break;
                            default:
                                break;
                        }
                        break;
                    case ac.Placement.Bottom:
                        switch (this.hAlign)
                        {
                            case ac.AnnotationAlign.Left:
                                bPoint = attachmentInfo.leftBottom.clone();
                                break;
                            case ac.AnnotationAlign.Right:
                                bPoint = attachmentInfo.rightBottom.clone();
                                break;
                            case ac.AnnotationAlign.Center:
                                bPoint.x = (attachmentInfo.leftBottom.x + attachmentInfo.rightBottom.x) / 2;
                                bPoint.y = (attachmentInfo.leftBottom.y + attachmentInfo.rightBottom.y) / 2;

                                break;
                            default:
                                break;
                        }
                        break;
                    case ac.Placement.Left:
                        switch (this.vAlign)
                        {
                            case ac.AnnotationAlign.Top:
                                bPoint = attachmentInfo.leftTop.clone();
                                break;
                            case ac.AnnotationAlign.Bottom:
                                bPoint = attachmentInfo.leftBottom.clone();
                                break;
                            case ac.AnnotationAlign.Middle:
                                bPoint.x = (attachmentInfo.leftTop.x + attachmentInfo.leftBottom.x) / 2;
                                bPoint.y = (attachmentInfo.leftTop.y + attachmentInfo.leftBottom.y) / 2;
                                break;
                            default:
                                break;
                        }
                        break;
                    default:
                        break;
                }
            }
            ApplyPlacement(new PointAttachmentInfo(bPoint, vector, width, vector, width));
        }

        protected override IRotatableShape CreateMatrixTransformInfo()
        {
            return new ConnectorBounds();
        }

        public IPositionedShape __transformInfo()
        {
            return _getMatrixTransformInfo() as IPositionedShape;
        }

        /// <summary>
        /// Stores the placement in the transform info, then creates matrixSource and builds it; a
        /// null argument leaves all state untouched.
        /// </summary>
        protected void ApplyPlacement(PointAttachmentInfo d)
        {
            if (d == null)
            {
                return;
            }
            var transInfo = __transformInfo();

            var pd = ComputeConnectionPoint(d.point, d.xOffsetDir, d.yOffsetDir);
            var f = false;
            transInfo._setConnectionPoint(pd.x, pd.y);
            // A negative cross product means the y direction lies on the mirrored side of x, so
            // the angle is turned by π and the X scale is negated to mirror the box to match.
            if (d.yDir._cross(d.xDir) < 0)
            {
                f = true;
            }
            var n = d.xDir._angle(VectorFactory._buildHorizontalVector());

            if (f)
            {
                n -= MathHelper.PI;
                transInfo._setScaleX(transInfo._getScaleX() * -1);
            }
            // offsetAngle keeps only the attachment angle. An explicit rotate replaces the final
            // rotation; otherwise relativeRotate is added, so angle 0.5 with relativeRotate 0.2
            // gives 0.7, while rotate 1 gives 1.
            offsetAngle = n;
            if (this.relativeRotate != null)
            {
                n += (double)this.relativeRotate;
            }
            transInfo._setRotation(this.rotate != null ? (double)this.rotate : n);

            transInfo._setWidth(this.width);
            transInfo._setHeight(this.height);

            // matrixSource must exist before UpdateJunction, which resets and fills it; it also
            // lets the bounds, path and drawing code run instead of returning early.
            matrixSource = new Matrix2D(null);

            UpdateJunction(transInfo);
        }

        /// <summary>
        /// Rebuilds matrixSource from the transform info, and does nothing without a connection
        /// point.
        /// </summary>
        protected void UpdateJunction(IPositionedShape transformInfo)
        {
            var conPoint = transformInfo._getConnectionPoint();
            var junPoint = transformInfo._getJunctionPoint();

            if (conPoint != null)
            {
                // The local matrix holds only the rotation beyond offsetAngle, about the box
                // center, plus scale; with rotation 0.7 and offsetAngle 0.5 it rotates by 0.2.
                var rotate = transformInfo._getRotation() - offsetAngle;

                var matrix = new Matrix2D(null);

                matrix.rotate(rotate, GeometryFactory.buildPoint(transformInfo._getWidth() / 2,
                    transformInfo._getHeight() / 2));
                matrix.scale(transformInfo._getScaleX(), transformInfo._getScaleY());

                // The junction is computed once from the label anchor rotated by offsetAngle and
                // then stored, so later calls reuse that point even if size or alignment has
                // changed since.
                if (junPoint == null)
                {
                    var point = GetLabelPosition(matrix);

                    Matrix2D matrix1 = new Matrix2D(null);
                    ((ITransformMatrix)matrix1).rotate(offsetAngle, null);

                    junPoint = TransformHelper._transformPoint(matrix1, point, null);

                    transformInfo._setJunctionPoint(junPoint.x, junPoint.y);
                }
               
                // The order matters: translate so the junction lands on the connection point, then
                // apply the attachment rotation, then the local rotation and scale.
                matrixSource.reset();
                matrixSource.translate(conPoint.x - junPoint.x, conPoint.y - junPoint.y);
                matrixSource.rotate(offsetAngle, null);
                matrixSource.transform(matrix);

            }
        }

        protected override void RenderLabelContent(IChartRenderer g, IRenderContext a)
        {
            base.RenderLabelContent(g, a);

            // Refreshes the matrix after the base label rendering so it reflects the current
            // transform info.
            UpdateJunction(__transformInfo());
        }

        protected override void RenderContent(IChartRenderer g, IRenderContext a)
        {
            // Draws only once a connection point exists, at the origin inset by stroke and
            // padding, with the inner size, through matrixSource.
            if (__transformInfo()._getConnectionPoint() != null)
            {
                g.drawRect(DrawLeft, DrawTop,
                    GetTotalWidth(__transformInfo()), GetTotalHeight(__transformInfo()), null, matrixSource);
            }
        }
    }
}
