/*
 * Draws a text callout: a rounded box around measured text with a triangular pointer on one side
 * that marks where it attaches. _refresh measures the text and sets the box size, padding and
 * pointer size from the renderer's font size. _setPointerType or _setPointerTypeWithIndex then
 * grows that size to make room for the pointer. Draw builds and draws the outline path, then draws
 * the text inside it. _junction gives the attachment point, and _contain tests hits against the
 * same size. _setText marks the shape dirty, and _renderRefresh measures it again before the next
 * render.
 */
using System;
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BubbleCalloutShape : ShapeBase, IJunctionSource, IAttachmentAxis
    {
        /// <summary>
        /// Shared by all instances and built once by defaultTextStyle. Callers clone it and never
        /// change it in place.
        /// </summary>
        private static IStyle2 _defaultTextStyle;

        private string text;
        /// <summary>
        /// Full outer size of the callout, including border, padding and pointer. It stays null
        /// until _refresh runs, and Draw and _junction return early while it is null.
        /// </summary>
        private ISize bounds;
        /// <summary>
        /// Measured text size without border or padding. Draw uses it to size the text rectangle.
        /// </summary>
        private ISize _textSize;
        private IPath path;
        private BubblePointerType _pointerType = BubblePointerType.Bottom;
        private ISize _pointerSize;
        /// <summary>
        /// Used both as the corner radius of the outline and as the horizontal space between the
        /// border and the text.
        /// </summary>
        private double _gap;
        /// <summary>
        /// Starts true so the first _renderRefresh always measures.
        /// </summary>
        private bool _needRefresh = true;

        /// <summary>
        /// Cached TextLabel that measures and lays out the text. It holds the text and style it was
        /// built with, so _refresh clears it to pick up changes.
        /// </summary>
        private ITextMeasurer _textBoundsGetter;
        private TextStyleOption _textStyle;
        private StyleOption _backgroundStyle;
        private JunctionLayouter _junctionLayouter;

        public ISize pointerSize { get => _pointerSize; set => _pointerSize = value; }
        public TextStyleOption textStyle { get => _textStyle; set => _textStyle = value; }
        public StyleOption backgroundStyle { get => _backgroundStyle; set => _backgroundStyle = value; }
        public JunctionLayouter junctionLayouter { get => _junctionLayouter; set => _junctionLayouter = value; }

        public BubbleCalloutShape(string text)
        {
            this.text = text;
        }

        private static IStyle2 defaultTextStyle
        {
            // The lock stops two threads from both seeing null and building separate default
            // styles.
            [MethodImpl(MethodImplOptions.Synchronized)]
            get
            {
                if (_defaultTextStyle == null)
                {
                    _defaultTextStyle = StyleBuilder._buildTextStyle(null, default(FontStyle?), "10px", "Arial");
                }
                return _defaultTextStyle;
            }
        }
        public string _getText()
        {
            return text;
        }
        /// <summary>
        /// Marks the shape dirty only when the text really changes. The cached measurer still holds
        /// the old text until _refresh clears it.
        /// </summary>
        public void _setText(string input)
        {
            if (text != input)
            {
                text = input;
                MarkDirty();
            }
        }

        protected void MarkDirty()
        {
            _needRefresh = true;
        }

        private ITextMeasurer _getTextBoundsGetter()
        {
            if (_textBoundsGetter == null)
            {
                // Text is centred both ways inside whatever rectangle Draw later passes to
                // _buildGraphicsShapes.
                _textBoundsGetter = new TextLabel(
                    text,
                    _getFinalTextStyle(),
                    TextOverflow.None,
                    HAlign.Center,
                    VAlign.Middle,
                    default(HAlign?),
                    null);
            }
            return _textBoundsGetter;
        }

        protected override List<IPath> GetChildPaths()
        {
            // Holds the outline built by the last Draw, or null if Draw has not built one yet.
            return new List<IPath> { path };
        }

        private IStyle2 _getFinalTextStyle()
        {
            // The default is cloned so that applying textStyle cannot change the shared static
            // style.
            IStyle2 finalTextStyle = StyleCloner._styleCloneMaker._cloneOf(defaultTextStyle);
            ChartStyleConverter._applyTextStyleOption(finalTextStyle, textStyle);
            return finalTextStyle;
        }

        private IStyle2 _getFinalBackgroundStyle()
        {
            // The background style is rebuilt from the defaults on each call. _refresh reads its
            // stroke width and Draw applies it.
            IStyle2 finalBackgroundStyle = StyleCloner._styleCloneMaker._cloneOf(ChartDefaults._defaultLabelBackgroundStyle());
            ChartStyleConverter._applyDataLabelStyleFromStyleOption(finalBackgroundStyle, backgroundStyle);
            return finalBackgroundStyle;
        }

        public override IRectangle GetBoundingBox()
        {
            // The box starts at the local origin, and _junction and _contain use the same frame.
            return GeometryFactory.buildRectangle(0, 0, bounds.width, bounds.height);
        }

        /// <summary>
        /// This adds to bounds, so it must follow _refresh, which resets bounds to the unpointed
        /// size. Left and Right add to the width and Top and Bottom add to the height. Any value
        /// other than the first three becomes Bottom.
        /// </summary>
        public void _setPointerType(BubblePointerType pointerType)
        {
            double pointerHeight = this.pointerSize.height;
            switch (pointerType)
            {
                case BubblePointerType.Left:
                    bounds.width += pointerHeight;
                    _pointerType = BubblePointerType.Left;
                    break;
                case BubblePointerType.Right:
                    bounds.width += pointerHeight;
                    _pointerType = BubblePointerType.Right;
                    break;
                case BubblePointerType.Top:
                    bounds.height += pointerHeight;
                    _pointerType = BubblePointerType.Top;
                    break;
                default:
                    bounds.height += pointerHeight;
                    _pointerType = BubblePointerType.Bottom;
                    break;
            }
        }

        /// <summary>
        /// Same effect as _setPointerType, with the side chosen by _convertIndexToPointerType.
        /// </summary>
        public void _setPointerTypeWithIndex(int index)
        {
            var pointerType = _convertIndexToPointerType(index);
            var pointerHeight = pointerSize.height;
            switch (pointerType)
            {
                case BubblePointerType.Top:
                    bounds.height += pointerHeight;
                    _pointerType = BubblePointerType.Top;
                    break;
                case BubblePointerType.Left:
                    bounds.width += pointerHeight;
                    _pointerType = BubblePointerType.Left;
                    break;
                case BubblePointerType.Right:
                    bounds.width += pointerHeight;
                    _pointerType = BubblePointerType.Right;
                    break;
                default:
                    bounds.height += pointerHeight;
                    _pointerType = BubblePointerType.Bottom;
                    break;
            }
        }
        /// <summary>
        /// Maps 1 to Top, 2 to Left and 3 to Right. Every other value, including 0 and negatives,
        /// maps to Bottom.
        /// </summary>
        private BubblePointerType _convertIndexToPointerType(int index)
        {
            if (index == 1)
            {
                return BubblePointerType.Top;
            }
            else if (index == 2)
            {
                return BubblePointerType.Left;
            }
            else if (index == 3)
            {
                return BubblePointerType.Right;
            }
            else
            {
                return BubblePointerType.Bottom;
            }
        }

        /// <summary>
        /// With no junction layouter, the pointer is forced to Bottom and the point returned is the
        /// bottom centre of the box after that growth, mapped through the transform. For example, a
        /// 76 by 14 box becomes 76 by 22, which gives (38, 22) before transforming.
        /// </summary>
        public override IPoint2 _junction(ITransformMatrix transform, PointAttachmentInfo attachment)
        {
            if (bounds == null)
            {
                return null;
            }

            if (junctionLayouter == null)
            {
                this._setPointerType(BubblePointerType.Bottom);
                var boxBounds = GetBoundingBox();
                return TransformHelper._transformPoint(transform, GeometryFactory.buildPoint(boxBounds.center.x, boxBounds.bottom), null);
            }
            else
            {
                return junctionLayouter._getJunction(transform, attachment);
            }
        }
        /// <summary>
        /// A null font size falls back to 10, otherwise the string is parsed in base 10. For
        /// example, "12" gives 12.
        /// </summary>
        private double _getFontSize(IChartRenderer renderer)
        {
            string size = renderer.fontSize;
            if (size == null)
            {
                return 10;
            }
            return NumberUtil.parseInt(size, 10);
        }
        /// <summary>
        /// For example, a font size of 10 gives a minimum padding of 12.
        /// </summary>
        private double _getTextPadding(IChartRenderer renderer)
        {
            return this._getFontSize(renderer) * 1.2;
        }
        /// <summary>
        /// The pointer is square, 0.8 times the font size, so a font size of 10 gives 8 by 8. Its
        /// width is the base of the triangle and its height is its depth.
        /// </summary>
        private ISize _getTextPointerSize(IChartRenderer renderer)
        {
            var fontSize = this._getFontSize(renderer);
            return GeometryFactory.buildSize(fontSize * 0.8, fontSize * 0.8);
        }
        /// <summary>
        /// The flag is cleared whether or not measuring ran.
        /// </summary>
        public override void _renderRefresh(IChartRenderer renderer)
        {
            if (_needRefresh)
            {
                _refresh(renderer);
            }
            _needRefresh = false;
        }

        public override void _refresh(IChartRenderer renderer)
        {
            // Drops the cached measurer so the current text and text style are used for measuring.
            this._textBoundsGetter = null;
            // Empty text gives a zero-sized callout and skips the border and padding.
            if (text.Length <= 0)
            {
                this._textSize = GeometryFactory.buildSize(0, 0);
                this.bounds = GeometryFactory.buildSize(0, 0);
                return;
            }

            IMeasureResult measureResult = this._getTextBoundsGetter()._measure(renderer, null);
            this._textSize = measureResult.Size.clone();
            this.bounds = measureResult.Size.clone();

            double? backgroundStrokeWidth = _getFinalBackgroundStyle().strokeWidth;
            // The background border width is copied into the shape's own strokeWidth and added on
            // every side below.
            double borderWidth = backgroundStrokeWidth.Value;
            this.strokeWidth = borderWidth;

            // The text style is applied inside a transform so that renderer.fontSize reflects the
            // text font while the pointer size and padding are read. The renderer state is
            // restored afterwards.
            renderer.beginTransform();
            StyleBuilder._applyAllStyle(renderer, _getFinalTextStyle());
            var textPointerSize = this._getTextPointerSize(renderer);
            double padding = this._getTextPadding(renderer);
            // Padding is at least 1.2 times the font size, or more for tall text. For example,
            // text 50 by 12 at font size 10 gives max(6 - 4, 12) = 12.
            padding = Math.Max(bounds.height / 2 - textPointerSize.width / 2, padding);
            renderer.restoreTransform();

            // Continuing the example with a border of 1, the width is 50 + 2 + 24 = 76 and the
            // height is 12 + 2 = 14. Padding is added only left and right.
            this.bounds.width += borderWidth * 2 + padding * 2;
            this.bounds.height += borderWidth * 2;

            this.pointerSize = textPointerSize;
            this._gap = padding;
            _needRefresh = false;
        }
        public override void Draw(IChartRenderer renderer)
        {
            if (bounds == null)
            {
                return;
            }
            // The background style applied here supplies the fill and stroke of the outline path,
            // and the renderer's strokeWidth is read back from it.
            renderer.beginTransform();

            StyleBuilder._applyAllStyle(renderer, _getFinalBackgroundStyle());

            double strokeWidth = renderer.strokeWidth.Value;

            // Insetting by half the stroke keeps the whole stroked line inside bounds.
            IRectangle innerBounds = GeometryFactory.buildRectangle(strokeWidth / 2, strokeWidth / 2, bounds.width - strokeWidth, bounds.height - strokeWidth);
            // Draws the outline and returns the body rectangle with the pointer strip removed, so
            // the text stays clear of the pointer.
            innerBounds = _getDrawBoundsOfLeft(renderer, innerBounds);
            double gap = _gap;
            // The text sits a gap in from the body's left edge and at its top, sized to the
            // measured text and not to the full body.
            IRectangle textBorderBounds = GeometryFactory.buildRectangle(innerBounds.left + strokeWidth / 2 + gap, innerBounds.top + strokeWidth / 2, _textSize.width, _textSize.height);

            List<ITextShape> graphs = _getTextBoundsGetter()._buildGraphicsShapes(textBorderBounds);
            foreach (ITextShape graph in graphs)
            {
                graph.Draw(renderer);
            }
        }

        private IRectangle _getDrawBoundsOfLeft(IChartRenderer renderer, IRectangle _internalBox)
        {
            // Works on a clone so the caller's rectangle is left unchanged.
            IRectangle internalBox = _internalBox.clone();
            ISize textPointerSize = this.pointerSize;
            // Starts at the box centre and is moved onto the pointer's edge below, so it becomes
            // the pointer tip, centred on that side.
            IPoint2 center = _internalBox.center;

            switch (_pointerType)
            {
                // The strip that is removed equals the pointer depth, which is the same amount
                // _setPointerType added to bounds.
                case BubblePointerType.Left:
                    internalBox.left += textPointerSize.height;
                    internalBox.width -= textPointerSize.height;
                    center.x = _internalBox.left;
                    break;
                case BubblePointerType.Right:
                    internalBox.width -= textPointerSize.height;
                    center.x = _internalBox.right;
                    break;
                case BubblePointerType.Top:
                    internalBox.top += textPointerSize.height;
                    internalBox.height -= textPointerSize.height;
                    center.y = _internalBox.top;
                    break;
                default:
                    internalBox.height -= textPointerSize.height;
                    center.y = _internalBox.bottom;
                    break;
            }

            double gap = this._gap;
            // The outline is traced clockwise from the left edge a gap below the top. Each corner
            // is a quadratic curve whose control point is the true corner, which rounds it with
            // radius gap.
            IPoint2 point = GeometryFactory.buildPoint(internalBox.left, internalBox.top + gap);
            point.x = internalBox.left;
            point.y = internalBox.top + gap;
            IPathCommandBuilder pathCommandBuilder = PathCommandBuilder._defaultPathCommandBuilder;
            var commands = new List<IPathCommand>();

            ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildMoveToPathCommand(point.x, point.y, false, 0, 0) });
            point.x = internalBox.left + gap;
            point.y = internalBox.top;
            ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildQuadraticCurveToPathCommand(internalBox.left, internalBox.top, point.x, point.y, false, 0, 0) });
            // On the pointer side, the edge leaves the straight line half a pointer width before
            // the tip, goes out to the tip, and returns half a width after it. The result is a
            // triangle centred on the side.
            if (_pointerType == BubblePointerType.Top)
            {
                point.x = center.x - textPointerSize.width / 2;
                ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(point.x, point.y, false, 0, 0) });
                ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(center.x, center.y, false, 0, 0) });
                point.x += textPointerSize.width;
                ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(point.x, point.y, false, 0, 0) });
            }

            point.x = internalBox.right - gap;
            ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(point.x, point.y, false, 0, 0) });
            point.x = internalBox.right;
            point.y = internalBox.top + gap;
            ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildQuadraticCurveToPathCommand(internalBox.right, internalBox.top, point.x, point.y, false, 0, 0) });
            if (_pointerType == BubblePointerType.Right)
            {
                point.y = center.y - textPointerSize.width / 2;
                ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(point.x, point.y, false, 0, 0) });
                ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(center.x, center.y, false, 0, 0) });
                point.y += textPointerSize.width;
                ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(point.x, point.y, false, 0, 0) });
            }

            point.y = internalBox.bottom - gap;
            ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(point.x, point.y, false, 0, 0) });
            point.x = internalBox.right - gap;
            point.y = internalBox.bottom;
            ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildQuadraticCurveToPathCommand(internalBox.right, internalBox.bottom, point.x, point.y, false, 0, 0) });
            // The bottom edge runs right to left, so the triangle starts on the right of the tip
            // and then steps back by the full width.
            if (_pointerType == BubblePointerType.Bottom)
            {
                point.x = center.x + textPointerSize.width / 2;
                ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(point.x, point.y, false, 0, 0) });
                ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(center.x, center.y, false, 0, 0) });
                point.x -= textPointerSize.width;
                ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(point.x, point.y, false, 0, 0) });
            }
            point.x = internalBox.left + gap;
            ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(point.x, point.y, false, 0, 0) });
            point.x = internalBox.left;
            point.y = internalBox.bottom - gap;
            ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildQuadraticCurveToPathCommand(internalBox.left, internalBox.bottom, point.x, point.y, false, 0, 0) });
            if (_pointerType == BubblePointerType.Left)
            {
                point.y = center.y + textPointerSize.width / 2;
                ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(point.x, point.y, false, 0, 0) });
                ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(center.x, center.y, false, 0, 0) });
                point.y -= textPointerSize.width;
                ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildLineToPathCommand(point.x, point.y, false, 0, 0) });
            }
            ArrayExtensions.Append(commands, new IPathCommand[] { pathCommandBuilder._buildClosePathCommand() });
            // The path is kept in path so GetChildPaths returns the shape last drawn.
            path = PathBuilder2._defaultPathBuilder._buildPath(commands);

            renderer.drawPath(this.path, PathFillType.Nonzero, LineCap.Butt, LineJoin.Miter, null, null);
            return internalBox;
        }
        /// <summary>
        /// The point must lie in the half-open box from the origin to bounds, and must also pass
        /// the base containment test.
        /// </summary>
        public override bool _contain(IPoint2 point)
        {
            ISize size = bounds;

            return point.x >= 0
                && point.x < size.width
                && point.y >= 0
                && point.y < size.height
                && base._contain(point);
        }
    }
}
