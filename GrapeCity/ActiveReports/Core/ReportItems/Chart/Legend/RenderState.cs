/*
 * Carries per-render flags, rectangles, sizes and z-order values that chart elements read and
 * write while rendering, plus a stack of contexts used for interface lookup. Every property simply
 * stores and returns its field without any checks, so values persist until a caller changes them.
 * _pushContext and _popContext must be paired around nested rendering, because queryInterface
 * searches the stack from the most recently pushed context downward and returns the first one that
 * answers.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    // The rendering context.
    internal class RenderState : IRenderContext, IInterfaceQueryable
    {
        /// <summary>
        /// The last element is the top of the stack. The list is created once and never replaced,
        /// only appended to and trimmed.
        /// </summary>
        private readonly List<IInterfaceQueryable> contextStack;
        private SelectionStyleOption selectedStyle;
        private IRectangle dataLabelClipRectangle;
        private IRectangle innerPlotAreaRect;
        private IRectangle plotsMarginRectangle;
        private IRectangle textAnnotationSymbolRect;
        private ISize originalLegendSize;
        private ISize legendSymbolSize;
        private IRectangle lineCartesianCoordinateSystemContent;
        private IRectangle otherSideRect;
        /// <summary>
        /// Null until a caller stores an angle, so readers need to check HasValue.
        /// </summary>
        private double? radialAngle;
        private bool ignored;
        private bool renderLabel;
        private bool checkOverlap;
        private bool hovered;
        private bool altStyle;
        private bool fTextOverlay;
        private bool ignoreWrap;
        private double scrollableViewZIndex;
        private int currentZLevel;
        /// <summary>
        /// The getter returns the list itself, so callers change it in place; the setter swaps in a
        /// different list.
        /// </summary>
        private List<int> zLevels;
        private QuadrangleStyleOption quadrangleStyle;
        private bool isLowerSame;

        /// <summary>
        /// Rectangles, sizes, styles and the angle start as null, flags as false and the z level as
        /// 0, while the z index takes a constant from EmbeddedArrays. Each assignment goes through
        /// a property that only stores the value.
        /// </summary>
        public RenderState()
        {
            // The stack is built before the property assignments and is the only field declared
            // readonly.
            contextStack = new List<IInterfaceQueryable>();

            _ignoreWrap = false;
            _hovered = false;
            _checkOverlap = false;
            _altStyle = false;
            _plotsMarginRectangle = null;
            apiSelectedStyle = null;
            _legendSymbolSize = null;
            _otherSideRect = null;
            _quadrangleStyle = null;
            _innerPlotAreaRect = null;
            _ignored = false;
            // The z level is an int and _scrollableViewZIndex is a double; the two are stored
            // separately and neither updates the other.
            _currentZLevel = 0;
            _dataLabelClipRectangle = null;
            _renderLabel = false;
            _originalLegendSize = null;
            _isLowerSame = false;
            // Each instance gets its own list, so z levels are not shared between render states
            // unless a caller assigns the same list to both.
            _zLevels = new List<int>();
            _radialAngle = null;
            _scrollableViewZIndex = EmbeddedArrays.GetDouble(0);
            _fTextOverlay = false;
            _textAnnotationSymbolRect = null;
            _lineCartesianCoordinateSystemContent = null;
        }

        /// <summary>
        /// Backs the selectedStyle field; it is the only property here whose name has no leading
        /// underscore.
        /// </summary>
        public SelectionStyleOption apiSelectedStyle
        {
            get
            {
                return this.selectedStyle;
            }

            set
            {
                this.selectedStyle = value;
            }
        }

        public IRectangle _dataLabelClipRectangle
        {
            get
            {
                return this.dataLabelClipRectangle;
            }

            set
            {
                this.dataLabelClipRectangle = value;
            }
        }

        // innerPlotAreaRectangle shows the inner plot area rectangle.
        public IRectangle _innerPlotAreaRect
        {
            get
            {
                return this.innerPlotAreaRect;
            }

            set
            {
                this.innerPlotAreaRect = value;
            }
        }

        public IRectangle _plotsMarginRectangle
        {
            get
            {
                return this.plotsMarginRectangle;
            }

            set
            {
                this.plotsMarginRectangle = value;
            }
        }

        public IRectangle _textAnnotationSymbolRect
        {
            get
            {
                return this.textAnnotationSymbolRect;
            }

            set
            {
                this.textAnnotationSymbolRect = value;
            }
        }

        // size of legend before resizing legend area.
        public ISize _originalLegendSize
        {
            get
            {
                return this.originalLegendSize;
            }

            set
            {
                this.originalLegendSize = value;
            }
        }

        // the size of the legend symbol.
        public ISize _legendSymbolSize
        {
            get
            {
                return this.legendSymbolSize;
            }

            set
            {
                this.legendSymbolSize = value;
            }
        }

        // The line cartesian coordinate system bounding rectangle.
        public IRectangle _lineCartesianCoordinateSystemContent
        {
            get
            {
                return this.lineCartesianCoordinateSystemContent;
            }

            set
            {
                this.lineCartesianCoordinateSystemContent = value;
            }
        }

        // The other side bounding rectangle.
        public IRectangle _otherSideRect
        {
            get
            {
                return this.otherSideRect;
            }

            set
            {
                this.otherSideRect = value;
            }
        }

        // calculated radial angle of data label.
        public double? _radialAngle
        {
            get
            {
                return this.radialAngle;
            }

            set
            {
                this.radialAngle = value;
            }
        }

        // indicates that the context is ignored.
        public bool _ignored
        {
            get
            {
                return this.ignored;
            }

            set
            {
                this.ignored = value;
            }
        }

        public bool _renderLabel
        {
            get
            {
                return this.renderLabel;
            }

            set
            {
                this.renderLabel = value;
            }
        }

        public bool _checkOverlap
        {
            get
            {
                return this.checkOverlap;
            }

            set
            {
                this.checkOverlap = value;
            }
        }

        public bool _hovered
        {
            get
            {
                return this.hovered;
            }

            set
            {
                this.hovered = value;
            }
        }

        public bool _altStyle
        {
            get
            {
                return this.altStyle;
            }

            set
            {
                this.altStyle = value;
            }
        }

        public bool _fTextOverlay
        {
            get
            {
                return this.fTextOverlay;
            }

            set
            {
                this.fTextOverlay = value;
            }
        }

        public bool _ignoreWrap
        {
            get
            {
                return this.ignoreWrap;
            }

            set
            {
                this.ignoreWrap = value;
            }
        }

        public double _scrollableViewZIndex
        {
            get
            {
                return this.scrollableViewZIndex;
            }

            set
            {
                this.scrollableViewZIndex = value;
            }
        }

        // current z order.
        // take care about the recursive drawing, because the drawing context is stateful.
        public int _currentZLevel
        {
            get
            {
                return this.currentZLevel;
            }

            // A plain store; nothing in this class restores the previous level after nested
            // drawing.
            set
            {
                this.currentZLevel = value;
            }
        }

        // gets the list of the z level.
        public List<int> _zLevels
        {
            get
            {
                return this.zLevels;
            }

            // Null is not rejected, so after such an assignment readers of _zLevels get null
            // instead of a list.
            set
            {
                this.zLevels = value;
            }
        }

        // quadrangle starting/ending literal
        public QuadrangleStyleOption _quadrangleStyle
        {
            get
            {
                return this.quadrangleStyle;
            }

            set
            {
                this.quadrangleStyle = value;
            }
        }

        // display category lines whether the upper & lower scales has the same scale.
        public bool _isLowerSame
        {
            get
            {
                return this.isLowerSame;
            }

            set
            {
                this.isLowerSame = value;
            }
        }

        // pushes the context onto the stack.
        public void _pushContext(IInterfaceQueryable context)
        {
            // Appends, so the newest context becomes the last element, which _popContext removes
            // next.
            ArrayExtensions.Append(contextStack, new IInterfaceQueryable[] { context });
        }

        // pops the context from the stack.
        public IInterfaceQueryable _popContext()
        {
            // Removes and returns the most recent context, restoring the outer one as the top for
            // later lookups.
            IInterfaceQueryable context = ArrayExtensions.RemoveLast(contextStack);
            if (context == null)
            {
                return null;
            }

            return context;
        }

        // called when queries the interface.
        // returns the topmost context that provides the interface.
        public IInterfaceQueryable queryInterface(string name)
        {
            // Contexts are visited in reverse order, so inner ones shadow outer ones: with A
            // pushed and then B, and both answering the name, B is returned.
            foreach (IInterfaceQueryable context in ArrayExtensions.reverse(contextStack))
            {
                if (context.queryInterface(name) != null)
                {
                    // Returns the context that answered, not the object its queryInterface
                    // produced; the RenderState itself is never checked.
                    return context;
                }
            }

            // Reached when the stack is empty or no context answers the name.
            return null;
        }
    }
}
