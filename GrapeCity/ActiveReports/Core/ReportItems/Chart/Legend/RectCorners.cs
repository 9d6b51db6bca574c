/*
 * Computes the corners of a rotated rectangle that encloses a chart view's rectangle together with
 * the polyline points of its overlay views. RectAttachmentProvider builds the outer rotated
 * rectangle from the view's rect, undoes its rotation, takes the axis-aligned bounds of the
 * corners and points, and rotates the center back. Both rectangles go to the ILayoutPolicy found
 * on the queried object, whose result becomes a RectAttachmentInfo. AttachmentBase supplies
 * defaults: type "Attachment", a filter that accepts everything and no action on attach.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    internal class RectCorners
    {
        #region Constructors

        /// <summary>
        /// All four corners stay null until a caller assigns them.
        /// </summary>
        public RectCorners()
        {
            this.leftTop = null;
            this.rightTop = null;
            this.rightBottom = null;
            this.leftBottom = null;
        }

        #endregion

        #region Properties

        public IPoint2 leftTop { get; set; }

        public IPoint2 rightTop { get; set; }

        public IPoint2 rightBottom { get; set; }

        public IPoint2 leftBottom { get; set; }

        #endregion
    }

    internal class RectAttachmentInfo : RectCorners
    {
        public RectAttachmentInfo() : base()
        { 

        }

        public Vector2D AutoXDir { get; set; }

        public Vector2D AutoYDir { get; set; }
    }


    internal abstract class AttachmentBase : AttachmentAgent
    {
        public override string _type()
        {
            return "Attachment";
        }

        public override bool _filter(IInterfaceQueryable a)
        {
            return true;
        }

        public override void _onAttached(IOverlayView3 a)
        {
        }

        public abstract RectAttachmentInfo rectAttachmentInfo(IInterfaceQueryable a);
    }

    internal class RectAttachmentProvider : AttachmentBase
    {
        #region Fields

        private readonly List<IOverlayView3> mChartDataPoints;

        private readonly SymbolDataPoint mChartView;

        #endregion

        #region Constructors

        /// <summary>
        /// The points in b are copied into the provider's own list, so later changes to b do not
        /// affect the layout; a null b makes AddRange throw.
        /// </summary>
        public RectAttachmentProvider(SymbolDataPoint a, List<IOverlayView3> b)
        {
            this.mChartDataPoints = new List<IOverlayView3>();
            this.mChartView = a;
            this.mChartDataPoints.AddRange(b);
        }

        #endregion

        #region Methods

        public override string _type()
        {
            return "DefaultChartAttachment";
        }

        /// <summary>
        /// The view is appended to the list returned by the chart view's _overlayItemViews(), not
        /// to the points captured at construction, so it does not enter this provider's layout.
        /// </summary>
        public override void _onAttached(IOverlayView3 a)
        {
            List<IOverlayView3> chartDataPoints = this.mChartView._overlayItemViews();
            chartDataPoints.Add(a);
        }

        /// <summary>
        /// Without an object, or without an ILayoutPolicy on it, the result is null; AutoXDir and
        /// AutoYDir are left unset either way.
        /// </summary>
        public override RectAttachmentInfo rectAttachmentInfo(IInterfaceQueryable a)
        {
            if (a != null)
            {
                var layoutPolicy = _queryInterface(a, nameof(ILayoutPolicy)) as ILayoutPolicy;

                if (layoutPolicy != null)
                {
                    RotatedRectangle chartAttachmentBoundBox =
                        layoutPolicy.layoutWithInnerAndOutterRotateRect(this._BuildOuterRectangle(), this._LayoutChartAttachments());
                    return new RectAttachmentInfo
                    {
                        leftTop = chartAttachmentBoundBox.leftTop,
                        leftBottom = chartAttachmentBoundBox.leftBottom,
                        rightTop = chartAttachmentBoundBox.rightTop,
                        rightBottom = chartAttachmentBoundBox.rightBottom,
                    };
                }
            }

            return null;
        }

        private RotatedRectangle _BuildOuterRectangle()
        {
            IRectangle originalRect = this.mChartView._getRect().clone();

            // 如果 originalRect 的 width 或者 height 值为 0, 需要使用一个缺省值来构成一个有效的图形。
            if (originalRect.width == 0)
            {
                originalRect.width = 100;
            }

            if (originalRect.height == 0)
            {
                originalRect.height = 100;
            }

            return ShapeBuilder3._defaultShapeBuilder._BuildRectangleShapeFromRect(originalRect);
        }

        private RotatedRectangle _LayoutChartAttachments()
        {
            RotatedRectangle a = this._BuildOuterRectangle();
            // With no overlay points the enclosing rectangle is just the outer one.
            if (this.mChartDataPoints.Count == 0)
            {
                return a;
            }

            // Rotating by the negative angle makes the outer rectangle axis-aligned, so plain
            // minimum and maximum give its bounds.
            double rotation = 0 - a.angle;
            double minX;
            double minY;
            double width;
            double height;
            ITransformMatrix matrix = new Matrix2D(null);

            // 对chart内容图形进行旋转。
            matrix.rotate(rotation, null);

            List<double> ys = new List<double>
            {
                // 将外部容器的旋转度给撤销掉，会使旋转后的Rect分别落在左侧和下侧
                // 因此保存xs和ys以方便基于此找出一个占用高和低的矩形
                a.leftTop.y,
                a.rightTop.y,
                a.leftBottom.y,
                a.rightBottom.y
            };

            List<double> xs = new List<double>
            {
                a.leftTop.x,
                a.rightTop.x,
                a.leftBottom.x,
                a.rightBottom.x
            };

            // Views that do not expose IPolyline add no points.
            foreach (IOverlayView3 view in this.mChartDataPoints)
            {
                if (view.queryInterface(nameof(IPolyline)) is IPolyline item)
                {
                    ArrayExtensions.Append(xs, ArrayExtensions.toArray<double>(item._xs()));
                    ArrayExtensions.Append(ys, ArrayExtensions.toArray<double>(item._ys()));
                }
            }

            IPointData transformed = TransformHelper._transformCurve(matrix, xs, ys);
            xs = transformed._xs;
            ys = transformed._ys;

            // Bounds are taken after the transform, so width and height lie along the outer
            // rectangle's own axes; e.g. values spanning x from -50 to 70 give width 120 and
            // center x 10 before it is rotated back.
            minX = MathHelper.min(ArrayExtensions.toArray<double>(xs));
            minY = MathHelper.min(ArrayExtensions.toArray<double>(ys));
            width = MathHelper.max(ArrayExtensions.toArray<double>(xs)) - minX;
            height = MathHelper.max(ArrayExtensions.toArray<double>(ys)) - minY;

            // 将旋转后获得的“高和低”中心位置
            IPoint2 center = GeometryFactory.buildPoint(minX + width / 2.0, minY + height / 2.0);

            // 然后反向旋转中央位置的坐标
            matrix.reset();
            // Rotating by -rotation equals rotating by the outer angle, which returns the center
            // to chart coordinates; the result keeps the outer angle.
            matrix.rotate(-rotation, null);
            center = TransformHelper._transformPoint(matrix, center, null);

            // 最后 给出新的高和宽
            return new RotatedRectangle(center.x, center.y, width, height, a.angle);
        }

        #endregion
    }
}
