/*
 * Collects chart drawing calls into a tree of nodes and hands the finished tree to a
 * subclass-supplied render target. beginRender creates a root canvas and makes it the current
 * group, and startGroup and endGroup move that cursor down and back up the tree. Each draw call
 * appends one element to the current group and passes this renderer along, so the style properties
 * set beforehand (fill, stroke, font, text decoration) are available to that element. endRender
 * passes the result of BuildDrawing to the root's draw method. Every drawing or grouping call made
 * before beginRender throws ViewIsNotStarted.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    // Base class for canvas adapter subclasses.
    internal abstract class ChartRendererBase : IRenderContext2, IStyle2, IDisposableResource
    {
        /// <summary>
        /// The group that draw calls append to; it is null until beginRender, and startGroup and
        /// endGroup move it through the tree.
        /// </summary>
        protected IContainerNode? currentGroup;
        /// <summary>
        /// The largest difference IsNearlyConstant still treats as equal.
        /// </summary>
        protected readonly double tolerance;
        protected readonly double defaultWidth;
        protected readonly double defaultHeight;

        /// <summary>
        /// The font family that the fontFamily setter appends or falls back to, fixed at
        /// construction.
        /// </summary>
        private readonly string defaultFontFamily;
        private double? fillOpacityValue;
        private IColor? fillValue;
        private double? strokeOpacityValue;
        private IColor? strokeValue;
        private double? strokeWidthValue;
        private bool? scalingStrokeValue;
        private string? strokeDasharrayValue;
        private string? fontSizeValue;
        private string? fontFamilyValue;
        private string? fontWeightValue;
        private FontStyle? fontStyleValue;
        private double? textOpacityValue;
        private string? textFillValue;
        private bool? textOverlineValue;
        private bool? textLineThroughValue;
        private bool? textUnderlineValue;
        private TextWritingMode? textWritingModeValue;
        /// <summary>
        /// The root node of the tree being built; it is replaced on every beginRender.
        /// </summary>
        private ICanvasNode? viewport;

        /// <summary>
        /// Most style values start as null, meaning unset, while strokeWidth starts at 1.
        /// CreateDefaultFontFamily is virtual and is called here, so an override runs before the
        /// subclass constructor body and cannot rely on the subclass's own fields. It is called
        /// twice, and both fields hold its result.
        /// </summary>
        public ChartRendererBase()
        {
            tolerance = EmbeddedArrays.GetDouble(61);
            currentGroup = null;
            strokeWidthValue = 1;
            defaultWidth = EmbeddedArrays.GetDouble(1);
            textUnderlineValue = null;
            fillOpacityValue = null;
            strokeValue = null;
            textLineThroughValue = null;
            fontFamilyValue = CreateDefaultFontFamily();
            defaultFontFamily = CreateDefaultFontFamily(); // default FontFamily
            fillValue = null;
            fontSizeValue = null;
            strokeOpacityValue = null;
            viewport = null;
            textFillValue = null;
            textOpacityValue = null;
            textOverlineValue = null;
            defaultHeight = EmbeddedArrays.GetDouble(1);
            scalingStrokeValue = null;
            fontStyleValue = null;
            textWritingModeValue = null;
            fontWeightValue = null;
            strokeDasharrayValue = null;
        }

        /// <summary>
        /// Supplies the target that endRender asks the root node to draw into.
        /// </summary>
        protected abstract IRenderTarget BuildDrawing();
        public abstract ISize measureString(string text);
        public abstract void dispose();

        /// <summary>
        /// Starts a fresh tree: any tree from an earlier render is dropped, and grouping restarts
        /// at the root. This must come before setViewportSize, startGroup or any draw call.
        /// </summary>
        public virtual void beginRender()
        {
            viewport = CreateCanvas();
            currentGroup = viewport;
        }

        /// <summary>
        /// Does nothing when beginRender was never called. The viewport is not cleared afterwards.
        /// </summary>
        public virtual void endRender()
        {
            if (viewport != null)
                viewport.draw(BuildDrawing()); // viewport.draw( this.get_surface())
        }

        /// <summary>
        /// Sets the size on the current root, so it has to be called after beginRender; a later
        /// beginRender creates a new root without this size.
        /// </summary>
        public void setViewportSize(double width, double height)
        {
            if (viewport != null)
            {
                viewport.width = width;
                viewport.height = height;
                return;
            }
            throw new ChartErrorException(ErrorCode.ViewIsNotStarted);
        }

        /// <summary>
        /// Adds a new group under the current one and makes it current, so later draws go inside it
        /// until the matching endGroup.
        /// </summary>
        public void startGroup(string? className = null, IRegion? region = null, ITransformMatrix? transform = null)
        {
            if (currentGroup != null)
            {
                var group = new GroupElement(currentGroup, className, region, transform);
                currentGroup.children.Add(group);
                currentGroup = group;
                return;
            }
            throw new ChartErrorException(ErrorCode.ViewIsNotStarted);
        }

        /// <summary>
        /// Steps back to the parent of the current group. Each call should pair with a startGroup.
        /// If this reaches a node whose parent is null, the cursor becomes null and later draw or
        /// group calls throw ViewIsNotStarted.
        /// </summary>
        public void endGroup()
        {
            if (currentGroup != null)
            {
                currentGroup = currentGroup.parent; // current_level = current_level.parent
                return;
            }
            throw new ChartErrorException(ErrorCode.ViewIsNotStarted);
        }

        /// <summary>
        /// Each draw method follows the same pattern: it builds one element with the current group
        /// as its parent and this renderer as its style source, appends it to that group's
        /// children, and throws if no render has started.
        /// </summary>
        public void drawString(string text, double x, double y, IRegion? region = null, ITransformMatrix? transform = null)
        {
            if (currentGroup != null)
            {
                var item = new TextLabelItem(currentGroup, text, x, y, this, region, transform);
                currentGroup.children.Add(item);
                return;
            }
            throw new ChartErrorException(ErrorCode.ViewIsNotStarted);
        }

        /// <summary>
        /// The fill type, line cap and line join are passed to the element along with the path
        /// itself, rather than taken from the style properties.
        /// </summary>
        public void drawPath(IPath path, GrapeCity.DataVisualization.Options.PathFillType fillType, GrapeCity.DataVisualization.Options.LineCap lineCap, GrapeCity.DataVisualization.Options.LineJoin lineJoin, IRegion? region = null, ITransformMatrix? transform = null)
        {
            if (currentGroup != null)
            {
                var item = new PathElement(currentGroup, path, fillType, lineCap, lineJoin, this, region, transform);
                currentGroup.children.Add(item);
                return;
            }
            throw new ChartErrorException(ErrorCode.ViewIsNotStarted);
        }

        public void drawRect(double x, double y, double width, double height, IRegion? region = null, ITransformMatrix? transform = null)
        {
            if (currentGroup != null)
            {
                var item = new RectElement(currentGroup, x, y, width, height, this, region, transform);
                currentGroup.children.Add(item);
                return;
            }
            throw new ChartErrorException(ErrorCode.ViewIsNotStarted);
        }

        public void drawLine(double x1, double y1, double x2, double y2, IRegion? region = null, ITransformMatrix? transform = null)
        {
            if (currentGroup != null)
            {
                var item = new LineElement(currentGroup, x1, y1, x2, y2, this, region, transform);
                currentGroup.children.Add(item);
                return;
            }
            throw new ChartErrorException(ErrorCode.ViewIsNotStarted);
        }

        /// <summary>
        /// xs and ys are paired by index, each pair giving one vertex of the open line.
        /// </summary>
        public void drawLines(List<double> xs, List<double> ys, IRegion? region = null, ITransformMatrix? transform = null)
        {
            if (currentGroup != null)
            {
                var item = new PolylineElement(currentGroup, xs, ys, this, region, transform);
                currentGroup.children.Add(item);
                return;
            }
            throw new ChartErrorException(ErrorCode.ViewIsNotStarted);
        }

        /// <summary>
        /// Same pairing of xs and ys as drawLines, but for a polygon element.
        /// </summary>
        public void drawPolygon(List<double> xs, List<double> ys, IRegion? region = null, ITransformMatrix? transform = null)
        {
            if (currentGroup != null)
            {
                var item = new PolygonElement(currentGroup, xs, ys, this, region, transform);
                currentGroup.children.Add(item);
                return;
            }
            throw new ChartErrorException(ErrorCode.ViewIsNotStarted);
        }

        public void drawEllipse(double x, double y, double width, double height, IRegion? region = null, ITransformMatrix? transform = null)
        {
            if (currentGroup != null)
            {
                var item = new EllipseElement(currentGroup, x, y, width, height, this, region, transform);
                currentGroup.children.Add(item);
                return;
            }
            throw new ChartErrorException(ErrorCode.ViewIsNotStarted);
        }

        /// <summary>
        /// The image is placed in the box given by x, y, width and height.
        /// </summary>
        public void drawImage(IImageInfo image, double x, double y, double width, double height, IRegion? region = null, ITransformMatrix? transform = null)
        {
            if (currentGroup != null)
            {
                var item = new ImageElement(currentGroup, image, x, y, width, height, this, region, transform);
                currentGroup.children.Add(item);
                return;
            }
            throw new ChartErrorException(ErrorCode.ViewIsNotStarted);
        }

        /// <summary>
        /// Supplies the root node for beginRender; subclasses can override it to use a different
        /// root type.
        /// </summary>
        protected virtual ICanvasNode CreateCanvas()
        {
            return new GroupElement2(0.0, 0.0);
        }

        /// <summary>
        /// Supplies the family used both as the initial fontFamily and as the fallback the setter
        /// appends.
        /// </summary>
        protected virtual string CreateDefaultFontFamily()
        {
            return HashHelper._getDefaultFontFamily();
        }

        /// <summary>
        /// Compares every value with the first one only, not with its neighbours. So values that
        /// each lie within tolerance of the first can differ from each other by up to twice the
        /// tolerance and still count as constant. With values 5, 5 and 9 and a tolerance below 4,
        /// the third value fails the check and the method returns false.
        /// </summary>
        protected bool IsNearlyConstant(List<double> values)
        {
            // Check if all points are the same Y-wise in order for the stroke width to scale.
            var first = ArrayExtensions.Get<double>(values, 0);
            // The first element is compared with itself too, which always passes.
            foreach (var value in values)
            {
                if (MathHelper.abs(value - first) > tolerance)
                    return false;
            }
            return true;
        }

        /// <summary>
        /// These change hooks run after the matching property setter stores its value, and each of
        /// them is empty here.
        /// </summary>
        protected void OnFillOpacityChanged()
        {
        }

        protected void OnFillChanged()
        {
        }

        protected void OnStrokeOpacityChanged()
        {
        }

        protected void OnStrokeChanged()
        {
        }

        protected void OnStrokeWidthChanged()
        {
        }

        protected void OnStrokeDasharrayChanged()
        {
        }

        protected void OnScalingStrokeChanged()
        {
        }

        protected void OnFontFamilyChanged()
        {
        }

        /// <summary>
        /// Unlike the other hooks, this one is virtual, so a subclass can react when fontSize
        /// changes.
        /// </summary>
        protected virtual void OnFontSizeChanged()
        {
        }

        protected void OnFontWeightChanged()
        {
        }

        protected void OnFontStyleChanged()
        {
        }

        protected void OnTextOpacityChanged()
        {
        }

        protected void OnTextFillChanged()
        {
        }

        protected void OnTextOverlineChanged()
        {
        }

        /// <summary>
        /// Shared by both textLineThrough and textUnderline, so an override cannot tell which
        /// decoration changed.
        /// </summary>
        protected void OnTextDecorationChanged()
        {
        }

        protected void OnTextLineHeightChanged()
        {
        }

        protected void OnTextWritingModeChanged()
        {
        }

        /// <summary>
        /// Each style property below stores its value as given, with null meaning unset, and then
        /// calls its change hook. fontFamily is the only one that transforms its input.
        /// </summary>
        public double? fillOpacity
        {
            get
            {
                return fillOpacityValue;
            }
            set
            {
                fillOpacityValue = value;
                OnFillOpacityChanged();
            }
        }

        public IColor? fill
        {
            get
            {
                return fillValue;
            }
            set
            {
                fillValue = value;
                OnFillChanged();
            }
        }

        public double? strokeOpacity
        {
            get
            {
                return strokeOpacityValue;
            }
            set
            {
                strokeOpacityValue = value;
                OnStrokeOpacityChanged();
            }
        }

        public IColor? stroke
        {
            get
            {
                return strokeValue;
            }
            set
            {
                strokeValue = value;
                OnStrokeChanged();
            }
        }

        /// <summary>
        /// Starts at 1 rather than null, so elements see a width even if none is ever set.
        /// </summary>
        public double? strokeWidth
        {
            get
            {
                return strokeWidthValue;
            }
            set
            {
                strokeWidthValue = value;
                OnStrokeWidthChanged();
            }
        }

        public string? strokeDasharray
        {
            get
            {
                return strokeDasharrayValue;
            }
            set
            {
                strokeDasharrayValue = value;
                OnStrokeDasharrayChanged();
            }
        }

        public bool? scalingStroke
        {
            get
            {
                return scalingStrokeValue;
            }
            set
            {
                scalingStrokeValue = value;
                OnScalingStrokeChanged();
            }
        }

        /// <summary>
        /// After the first set, the stored value is never null; a null or empty value falls back to
        /// the default family.
        /// </summary>
        public string? fontFamily
        {
            get
            {
                return fontFamilyValue;
            }
            set
            {
                // Assigning the current value again changes nothing and skips OnFontFamilyChanged.
                if (value != fontFamilyValue)
                {
                    // This is a substring test, so any value whose text contains the default
                    // family name anywhere is stored unchanged, with no filtering of blank
                    // entries.
                    if (value != null && StringUtil.indexOf(value, defaultFontFamily) >= 0)
                    {
                        fontFamilyValue = value;
                    }
                    else if (!HashHelper._isNullOrEmptyString(value))
                    {
                        // Append the default font family so that it is always available.
                        var familyNames = ArrayExtensions.filter<string>(StringUtil.split(value!, ResourceStrings.LookupString("", 58430)), name => StringUtil.Trim(name) != "");
                        // The list is split by the same resource separator, blank entries are
                        // dropped, and the default family's names are appended. The kept names are
                        // not trimmed themselves. For example, with separator S, the input "A" S "
                        // " S "B" keeps "A" and "B" and becomes "A" S "B" S followed by the
                        // default family.
                        familyNames = ArrayExtensions.concat<string>(familyNames, StringUtil.split(defaultFontFamily, ResourceStrings.LookupString("", 58430)));
                        fontFamilyValue = ArrayExtensions.Join<string>(familyNames, ResourceStrings.LookupString("", 58430));
                    }
                    else
                    {
                        // Reached for null or empty input, including null when the current value
                        // is non-null.
                        fontFamilyValue = defaultFontFamily;
                    }
                    OnFontFamilyChanged();
                }
            }
        }

        public string? fontSize
        {
            get
            {
                return fontSizeValue;
            }
            set
            {
                fontSizeValue = value;
                OnFontSizeChanged();
            }
        }

        public string? fontWeight
        {
            get
            {
                return fontWeightValue;
            }
            set
            {
                fontWeightValue = value;
                OnFontWeightChanged();
            }
        }

        public FontStyle? fontStyle
        {
            get
            {
                return fontStyleValue;
            }
            set
            {
                fontStyleValue = value;
                OnFontStyleChanged();
            }
        }

        public double? textOpacity
        {
            get
            {
                return textOpacityValue;
            }
            set
            {
                textOpacityValue = value;
                OnTextOpacityChanged();
            }
        }

        public string? textFill
        {
            get
            {
                return textFillValue;
            }
            set
            {
                textFillValue = value;
                OnTextFillChanged();
            }
        }

        public bool? textOverline
        {
            get
            {
                return textOverlineValue;
            }
            set
            {
                textOverlineValue = value;
                OnTextOverlineChanged();
            }
        }

        /// <summary>
        /// Shares the decoration hook with textUnderline.
        /// </summary>
        public bool? textLineThrough
        {
            get
            {
                return textLineThroughValue;
            }
            set
            {
                textLineThroughValue = value;
                OnTextDecorationChanged();
            }
        }

        public bool? textUnderline
        {
            get
            {
                return textUnderlineValue;
            }
            set
            {
                textUnderlineValue = value;
                OnTextDecorationChanged();
            }
        }

        /// <summary>
        /// Like the other text properties, this stores the value and runs its hook without checking
        /// it.
        /// </summary>
        public TextWritingMode? textWritingMode
        {
            get
            {
                return textWritingModeValue;
            }
            set
            {
                textWritingModeValue = value;
                OnTextWritingModeChanged();
            }
        }
    }
}
