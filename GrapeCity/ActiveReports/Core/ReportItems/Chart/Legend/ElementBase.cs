/*
 * Builds a small render tree for a chart legend and draws it onto an IRenderTarget. GroupElement2
 * is the root: it has no parent, clipping or transform, and it holds a viewport size and an
 * ordered list of child nodes. PathElement, PolygonElement and RectElement are leaves. Each leaf
 * reads its style values from an IStyle2 when it is constructed. Drawing runs top-down: the group
 * sets the viewport size and then draws each child in list order. Each leaf writes all seven style
 * properties onto the shared renderer before its single render call, so no style set by an earlier
 * leaf carries over to a later one.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// 渲染树节点。
    /// </summary>
    abstract internal class ElementBase : IVisualNode
    {
        #region 须子类实现
        /// <summary>
        /// Each node issues its own render calls against the given renderer; leaves pass their
        /// stored clipping and transform into the call rather than setting them on the renderer.
        /// </summary>
        public abstract void draw(IRenderTarget renderer);
        #endregion

        /// <summary>
        /// Parent can only be set here. Transform and clipping go through their property setters,
        /// so each of them passes through the change check and the NotifyChanged call, transform
        /// first.
        /// </summary>
        public ElementBase(IContainerNode parent, IRegion clipping, ITransformMatrix transform)
        {
            this.parent = parent;
            this.transform = transform;
            this.clipping = clipping;
        }

        /// <summary>
        /// Fixed after construction by the private setter; the root GroupElement2 passes null.
        /// </summary>
        public IContainerNode parent
        {
            get;
            private set;
        }

        public ITransformMatrix transform
        {
            get { return _transform; }
            set
            {
                // For interface-typed operands, != compares references, so assigning the same
                // instance again sends no notification, while a different instance with equal
                // content does.
                if (_transform != value)
                {
                    _transform = value;
                    // The property name is given in the dotted hierarchical form that
                    // NotifyChanged expects, with "node." as the prefix.
                    NotifyChanged("node.transform");
                }
            }
        }
        private ITransformMatrix _transform;

        public IRegion clipping
        {
            get { return _clipping; }
            set
            {
                if (_clipping != value)
                {
                    _clipping = value;
                    // Same pattern as transform, reported under "node.clipping".
                    NotifyChanged("node.clipping");
                }
            }
        }
        private IRegion _clipping;

        #region protected method
        /// <param name="prop">属性的层次化名称，用点分隔。</param>
        protected void NotifyChanged(string prop) { }
        #endregion
    }

    /// <summary>
    /// Root container of the legend tree; it is built with null parent, clipping and transform, and
    /// callers fill it by adding nodes to the children list.
    /// </summary>
    internal class GroupElement2 : ElementBase, ICanvasNode, IContainerNode, IVisualNode
    {
        /// <summary>
        /// Width and height are assigned through their setters, so a negative size throws here; the
        /// child list starts empty.
        /// </summary>
        public GroupElement2(double width, double height)
            : base(null, null, null)
        {
            this.width = width;
            this.height = height;

            this.children = new List<IVisualNode>();
        }

        public double width
        {
            get { return _width; }
            set
            {
                // Zero is accepted and later makes draw skip everything, while negative sizes are
                // rejected with the offending value attached to the exception.
                if (value < 0)
                {
                    throw new ChartErrorException(ErrorCode.LessThanMinimum, value);
                }

                _width = value;
            }
        }
        private double _width;

        public double height
        {
            get { return _height; }
            set
            {
                if (value < 0)
                {
                    throw new ChartErrorException(ErrorCode.LessThanMinimum, value);
                }

                _height = value;
            }
        }
        private double _height;

        /// <summary>
        /// Only the reference is protected by the private setter; the list itself is returned as is
        /// and is meant to be filled by callers.
        /// </summary>
        public List<IVisualNode> children
        {
            get { return _children; }
            private set { _children = value; }
        }
        private List<IVisualNode> _children;

        public override void draw(IRenderTarget renderer)
        {
            // A zero-sized group draws nothing. For example, a width of 120 and a height of 0
            // skips both the viewport call and every child. Negative sizes can't reach this point
            // because the setters reject them.
            if (width == 0 || height == 0)
            {
                return;
            }

            // The viewport size is set before any child draws, so all children render against this
            // size.
            renderer.setRenderViewportSize(width, height);

            // Children draw in list order, so a later entry is drawn after an earlier one.
            // Changing the list from inside a child's draw would make the List enumerator throw.
            foreach (IVisualNode child in children)
            {
                child.draw(renderer);
            }
        }
    }

    /// <summary>
    /// Leaf that renders an arbitrary IPath with the given fill rule, line cap and line join.
    /// </summary>
    internal class PathElement : ElementBase, IPathNode, IVisualNode
    {
        /// <summary>
        /// shapeStyle is dereferenced unconditionally, so it must not be null. Its values are read
        /// once here, so later changes to the style object don't reach this node, although fill and
        /// stroke keep whatever IColor instances the style returned.
        /// </summary>
        public PathElement(IContainerNode parent,
            IPath path,
            PathFillType fillType,
            LineCap lineCap,
            LineJoin lineJoin,
            IStyle2 shapeStyle,
            IRegion clipping,
            ITransformMatrix transform)
            : base(parent, clipping, transform)
        {
            this.path = path;
            this.fillType = fillType;
            this.lineCap = lineCap;
            this.lineJoin = lineJoin;

            // Nullable style values are kept as null and passed to the renderer unchanged.
            this.fillOpacity = shapeStyle.fillOpacity;
            this.fill = shapeStyle.fill;
            this.strokeOpacity = shapeStyle.strokeOpacity;
            this.stroke = shapeStyle.stroke;
            this.strokeWidth = shapeStyle.strokeWidth;
            this.strokeDasharray = shapeStyle.strokeDasharray;
            this.scalingStroke = shapeStyle.scalingStroke;
        }

        #region IPathNode 成员

        public IPath path
        {
            get { return _path; }
            private set { _path = value; }
        }
        private IPath _path;

        public PathFillType fillType
        {
            get { return _fillType; }
            private set { _fillType = value; }
        }
        private PathFillType _fillType;

        public LineCap lineCap
        {
            get { return _lineCap; }
            private set { _lineCap = value; }
        }
        private LineCap _lineCap;

        public LineJoin lineJoin
        {
            get { return _lineJoin; }
            private set { _lineJoin = value; }
        }
        private LineJoin _lineJoin;

        /// <summary>
        /// Unlike the geometry properties, the style properties have public setters, so they can be
        /// changed between construction and draw.
        /// </summary>
        public double? fillOpacity
        {
            get { return _fillOpacity; }
            set { _fillOpacity = value; }
        }
        private double? _fillOpacity;

        public IColor fill
        {
            get { return _fill; }
            set { _fill = value; }
        }
        private IColor _fill;

        public double? strokeOpacity
        {
            get { return _strokeOpacity; }
            set { _strokeOpacity = value; }
        }
        private double? _strokeOpacity;

        public IColor stroke
        {
            get { return _stroke; }
            set { _stroke = value; }
        }
        private IColor _stroke;

        public double? strokeWidth
        {
            get { return _strokeWidth; }
            set { _strokeWidth = value; }
        }
        private double? _strokeWidth;

        public string strokeDasharray
        {
            get { return _strokeDasharray; }
            set { _strokeDasharray = value; }
        }
        private string _strokeDasharray;

        public bool? scalingStroke
        {
            get { return _scalingStroke; }
            set { _scalingStroke = value; }
        }
        private bool? _scalingStroke;
        #endregion

        public override void draw(IRenderTarget renderer)
        {
            // All seven style properties are assigned before the render call, including nulls, so
            // a value left by a previously drawn leaf never applies to this path.
            renderer.fillOpacity = this.fillOpacity;
            renderer.scalingStroke = this.scalingStroke;
            renderer.stroke = this.stroke;
            renderer.strokeWidth = this.strokeWidth;
            renderer.fill = this.fill;
            renderer.strokeDasharray = this.strokeDasharray;
            renderer.strokeOpacity = this.strokeOpacity;
            // Clipping and transform come from ElementBase, so values assigned to them after
            // construction are the ones used here.
            renderer.renderPath(this.path, this.fillType, this.lineCap, this.lineJoin, this.clipping, this.transform);
        }
    }

    /// <summary>
    /// Leaf that renders a polygon from separate x and y coordinate lists.
    /// </summary>
    internal class PolygonElement : ElementBase, IPolygonNode, IVisualNode
    {
        public PolygonElement(IContainerNode parent,
            List<double> xs,
            List<double> ys,
            IStyle2 shapeStyle,
            IRegion clipping,
            ITransformMatrix transform)
            : base(parent, clipping, transform)
        {
            // The lists are stored as the same instances the caller passed, so a caller that later
            // changes them changes what is drawn. No check is made that the two lists have the
            // same count.
            this.xs = xs;
            this.ys = ys;

            this.fillOpacity = shapeStyle.fillOpacity;
            this.fill = shapeStyle.fill;
            this.strokeOpacity = shapeStyle.strokeOpacity;
            this.stroke = shapeStyle.stroke;
            this.strokeWidth = shapeStyle.strokeWidth;
            this.strokeDasharray = shapeStyle.strokeDasharray;
            this.scalingStroke = shapeStyle.scalingStroke;
        }

        #region IPolygonNode 成员
        public List<double> xs
        {
            get { return _xs; }
            private set { _xs = value; }
        }
        private List<double> _xs;

        public List<double> ys
        {
            get { return _ys; }
            private set { _ys = value; }
        }
        private List<double> _ys;

        public double? fillOpacity
        {
            get { return _fillOpacity; }
            set { _fillOpacity = value; }
        }
        private double? _fillOpacity;

        public IColor fill
        {
            get { return _fill; }
            set { _fill = value; }
        }
        private IColor _fill;

        public double? strokeOpacity
        {
            get { return _strokeOpacity; }
            set { _strokeOpacity = value; }
        }
        private double? _strokeOpacity;

        public IColor stroke
        {
            get { return _stroke; }
            set { _stroke = value; }
        }
        private IColor _stroke;

        public double? strokeWidth
        {
            get { return _strokeWidth; }
            set { _strokeWidth = value; }
        }
        private double? _strokeWidth;

        public string strokeDasharray
        {
            get { return _strokeDasharray; }
            set { _strokeDasharray = value; }
        }
        private string _strokeDasharray;

        public bool? scalingStroke
        {
            get { return _scalingStroke; }
            set { _scalingStroke = value; }
        }
        private bool? _scalingStroke;
        #endregion

        public override void draw(IRenderTarget renderer)
        {
            // Same seven style assignments as PathElement, in a different order, followed by a
            // single renderPolygon call.
            renderer.fillOpacity = this.fillOpacity;
            renderer.stroke = this.stroke;
            renderer.strokeWidth = this.strokeWidth;
            renderer.scalingStroke = this.scalingStroke;
            renderer.fill = this.fill;
            renderer.strokeDasharray = this.strokeDasharray;
            renderer.strokeOpacity = this.strokeOpacity;
            renderer.renderPolygon(this.xs, this.ys, this.clipping, this.transform);
        }
    }

    /// <summary>
    /// Leaf that renders an axis-aligned rectangle given by its left and top corner and its size,
    /// before the transform is applied.
    /// </summary>
    internal class RectElement : ElementBase, IRectNode, IVisualNode
    {
        /// <summary>
        /// The geometry isn't validated here, unlike GroupElement2's setters; non-positive sizes
        /// are instead handled in draw.
        /// </summary>
        public RectElement(IContainerNode parent,
            double left,
            double top,
            double width,
            double height,
            IStyle2 shapeStyle,
            IRegion clipping,
            ITransformMatrix transform)
            : base(parent, clipping, transform)
        {
            this.left = left;
            this.top = top;
            this.width = width;
            this.height = height;

            this.fillOpacity = shapeStyle.fillOpacity;
            this.fill = shapeStyle.fill;
            this.strokeOpacity = shapeStyle.strokeOpacity;
            this.stroke = shapeStyle.stroke;
            this.strokeWidth = shapeStyle.strokeWidth;
            this.strokeDasharray = shapeStyle.strokeDasharray;
            this.scalingStroke = shapeStyle.scalingStroke;
        }

        #region IRectNode 成员
        public double left
        {
            get { return _left; }
            private set { _left = value; }
        }
        private double _left;

        public double top
        {
            get { return _top; }
            private set { _top = value; }
        }
        private double _top;

        public double width
        {
            get { return _width; }
            private set { _width = value; }
        }
        private double _width;

        public double height
        {
            get { return _height; }
            private set { _height = value; }
        }
        private double _height;

        public double? fillOpacity
        {
            get { return _fillOpacity; }
            set { _fillOpacity = value; }
        }
        private double? _fillOpacity;

        public IColor fill
        {
            get { return _fill; }
            set { _fill = value; }
        }
        private IColor _fill;

        public double? strokeOpacity
        {
            get { return _strokeOpacity; }
            set { _strokeOpacity = value; }
        }
        private double? _strokeOpacity;

        public IColor stroke
        {
            get { return _stroke; }
            set { _stroke = value; }
        }
        private IColor _stroke;

        public double? strokeWidth
        {
            get { return _strokeWidth; }
            set { _strokeWidth = value; }
        }
        private double? _strokeWidth;

        public string strokeDasharray
        {
            get { return _strokeDasharray; }
            set { _strokeDasharray = value; }
        }
        private string _strokeDasharray;

        public bool? scalingStroke
        {
            get { return _scalingStroke; }
            set { _scalingStroke = value; }
        }
        private bool? _scalingStroke;
        #endregion

        public override void draw(IRenderTarget renderer)
        {
            // Any non-positive size skips drawing, whereas the group checks only for zero because
            // its setters already reject negatives. For example, width 10 and height -5 draws
            // nothing.
            if (this.width <= 0 || this.height <= 0)
            {
                return;
            }
            // The style is written only after the size check, so a skipped rectangle leaves the
            // renderer's style exactly as the previous node left it.
            renderer.fillOpacity = this.fillOpacity;
            renderer.stroke = this.stroke;
            renderer.strokeOpacity = this.strokeOpacity;
            renderer.scalingStroke = this.scalingStroke;
            renderer.fill = this.fill;
            renderer.strokeDasharray = this.strokeDasharray;
            renderer.strokeWidth = this.strokeWidth;
            // Position, size, clipping and transform are all passed in one renderRect call; the
            // renderer receives no separate state for them.
            renderer.renderRect(this.left, this.top, this.width, this.height, this.clipping, this.transform);
        }
    }
}
