/*
 * Adapts an IRenderContext2 to the chart renderer interfaces. Drawing, measuring, group and style
 * members are forwarded to that context, and they turn into no-ops or empty results when the
 * context is null. Text measuring, text drawing, multi-line drawing and donut drawing go through
 * pluggable render APIs that the constructor chooses once, each with a built-in fallback. Style
 * state is saved on a stack: beginTransform pushes a clone made by StyleCloner and
 * restoreTransform pops it back. beginRender and endRender wrap the context's own begin and end
 * calls in one such pair.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// The RenderApi for ActiveReports chart.
    /// </summary>
    internal class ChartRenderer2 : IChartRenderer, IInterfaceQueryable, IStyle2, IWordWrapPolicyProvider
    {
        /// <summary>
        /// The render engine.
        /// </summary>
        private IRenderContext2 _renderEngine;

        /// <summary>
        /// The ISingleLineMeasureApi implement.
        /// </summary>
        private readonly ISingleLineMeasureApi _measureSingleLineStringRenderApi;

        /// <summary>
        /// The IMultiLineMeasureApi implement.
        /// </summary>
        private readonly IMultiLineMeasureApi _measureMultiLineStringRenderApi;

        /// <summary>
        /// The ISingleLineStringRenderApi implement.
        /// </summary>
        private readonly ISingleLineStringRenderApi _drawSingleLineStringRenderApi;

        /// <summary>
        /// The IMultiLineStringRenderApi implement.
        /// </summary>
        private readonly IMultiLineStringRenderApi _drawMultiLineStringRenderApi;

        /// <summary>
        /// The IMultiLinesRenderApi implement.
        /// </summary>
        private readonly IMultiLinesRenderApi _drawMultiLinesRenderApi;

        /// <summary>
        /// The IDonutRenderApi implement.
        /// </summary>
        private readonly IDonutRenderApi _drawDonutRenderApi;

        /// <summary>
        /// The styles saved by beginTransform.
        /// </summary>
        private readonly List<IStyle2> stack;

        /// <summary>
        /// The renderEngine of this renderApi.
        /// </summary>
        public IRenderContext2 renderEngine
        {
            get { return _renderEngine; }
            private set { _renderEngine = value; }
        }

        public ChartRenderer2(IRenderContext2 rdeg, IWordWrapper wwp, List<IPlugin> apilist, PluginRegistry apiopt)
        {
            // Starts empty and is owned by this renderer; restoreTransform throws if it is called
            // more often than entries have been pushed.
            stack = new List<IStyle2>();
            // The context is set only here, so it can stay null for the object's whole life; each
            // member below checks it before forwarding.
            renderEngine = rdeg;
            //It is also possible for buildRenderApi to return null.
            IRenderApi measureSingleLineStringRenderApi =
                RenderApiBuilder._buildInRenderApiBuilders().renderApi("measureSingleLineString", apilist, apiopt);
            // The API name is resolved through the shared RenderApiBuilder with the caller's
            // plugin list and registry. When no plugin builds the API, or the result does not
            // implement the expected interface, the built-in shared instance is used instead. The
            // same pattern repeats for the other five APIs.
            this._measureSingleLineStringRenderApi = measureSingleLineStringRenderApi != null &&
                                                     measureSingleLineStringRenderApi is
                                                         ISingleLineMeasureApi
                ? (ISingleLineMeasureApi) measureSingleLineStringRenderApi
                : MeasureSingleLineStringRenderApi._measureSingleLineStringRenderApi;
            IRenderApi measureMultiLineStringRenderApi =
                RenderApiBuilder._buildInRenderApiBuilders().renderApi("measureMultiLineString", apilist, apiopt);
            // The fallback measurer is built per renderer from wwp, so wwp matters only when no
            // plugin supplies this API; wordWrapPolicy is later read from whichever measurer is
            // chosen here.
            this._measureMultiLineStringRenderApi = measureMultiLineStringRenderApi != null &&
                                                    measureMultiLineStringRenderApi is
                                                        IMultiLineMeasureApi
                ? (IMultiLineMeasureApi) measureMultiLineStringRenderApi
                : (IMultiLineMeasureApi) new MeasureMultiLineStringRenderApi(wwp);
            IRenderApi drawSingleLineStringRenderApi =
                RenderApiBuilder._buildInRenderApiBuilders().renderApi("drawSingleLineString", apilist, apiopt);
            this._drawSingleLineStringRenderApi = drawSingleLineStringRenderApi != null &&
                                                  drawSingleLineStringRenderApi is ISingleLineStringRenderApi
                ? (ISingleLineStringRenderApi) drawSingleLineStringRenderApi
                : DrawSingleLineStringRenderApi._drawSingleLineStringRenderApi;
            // The fallback multi-line drawer is a new instance built from apiopt, not a shared
            // one.
            IRenderApi drawMultiLineStringRenderApi =
                RenderApiBuilder._buildInRenderApiBuilders().renderApi("drawMultiLineString", apilist, apiopt);
            this._drawMultiLineStringRenderApi = drawMultiLineStringRenderApi != null &&
                                                 drawMultiLineStringRenderApi is IMultiLineStringRenderApi
                ? (IMultiLineStringRenderApi) drawMultiLineStringRenderApi
                : (IMultiLineStringRenderApi) new DrawMultiLineStringRenderApi(apiopt);
            IRenderApi drawMultiLinesRenderApi =
                RenderApiBuilder._buildInRenderApiBuilders().renderApi("drawMultiLines", apilist, apiopt);
            this._drawMultiLinesRenderApi = drawMultiLinesRenderApi != null &&
                                            drawMultiLinesRenderApi is IMultiLinesRenderApi
                ? (IMultiLinesRenderApi) drawMultiLinesRenderApi
                : DrawMultiLinesRenderApi._drawMultiLinesRenderApi;
            IRenderApi drawDonutRenderApi =
                RenderApiBuilder._buildInRenderApiBuilders().renderApi("drawDonut", apilist, apiopt);
            // Same selection as above, written as if/else; the donut fallback is the shared
            // DonutRenderApi instance.
            if (drawDonutRenderApi != null && drawDonutRenderApi is IDonutRenderApi)
                this._drawDonutRenderApi = (IDonutRenderApi) drawDonutRenderApi;
            else
                this._drawDonutRenderApi = DonutRenderApi._drawDonutRenderApi;
        }

        public void beginRender()
        {
            // The style is pushed before the context starts, and endRender restores it only after
            // the context ends, so a beginRender/endRender pair leaves the stack as it found it;
            // endRender without a matching push throws from restoreTransform.
            beginTransform();
            if (renderEngine != null) renderEngine.beginRender();
        }

        public void endRender()
        {
            if (renderEngine != null) renderEngine.endRender();
            restoreTransform();
        }

        public void setViewportSize(double width, double height)
        {
            if (renderEngine != null) renderEngine.setViewportSize(width, height);
        }

        public void beginTransform()
        {
            // The renderer itself is handed over as the style to clone, and its style getters read
            // from the context.
            ArrayExtensions.Append(stack, new IStyle2[] { StyleCloner._styleCloneMaker._cloneOf(this) });
        }

        public void restoreTransform()
        {
            // An empty stack means more restores than saves; the stack itself is passed along in
            // the error.
            if (stack.Count <= 0)
            {
                throw new ChartErrorException(ErrorCode.InvalidOperation, new object[] { stack });
            }

            IStyle2 previousStyle = ArrayExtensions.RemoveLast(stack);
            // A null entry is still popped, but nothing is copied, so the current style stays as
            // it is.
            if (previousStyle != null)
            {
                StyleBuilder._copyAllStyle(this, previousStyle);
            }
        }

        public ISize measureSingleLineString(string s)
        {
            // Without a context the result is a 0 by 0 size and the chosen measurer is not called.
            return renderEngine != null
                ? _measureSingleLineStringRenderApi.measureSingleLineString(renderEngine, s)
                : GeometryFactory.buildSize(0, 0);
        }

        public IMultiLineMetrics measureMultiLineString(string m, double w, TextOverflow ov,
            List<string> finalLines = null)
        {
            // Without a context an empty line list with a 0 by 0 size is returned; finalLines is
            // only passed through to the measurer.
            return renderEngine != null
                ? _measureMultiLineStringRenderApi.measureMultiLineString(renderEngine, m, w, ov, finalLines)
                : new LineMetricsCollection(new List<ITextLineMetric>(), GeometryFactory.buildSize(0, 0));
        }

        public IGroupNode createGroup(string name, IRegion style, ITransformMatrix font, IRectangle size, double width,
            double height, double offsetX, double offsetY, ChartViewAction renderObject = null)
        {
            // Groups need a context that also implements IGroupRenderer; otherwise null is
            // returned and renderObject never runs.
            if (renderEngine == null ||
                !(renderEngine is IGroupRenderer)) return null;
            IGroupNode result =
                (renderEngine as IGroupRenderer).createGroup(name, style, font, size, width, height);
            if (result != null)
            {
                // Offsets are set on the node before renderObject runs. endGroup is called only
                // when the context returned a node, so a null node skips both renderObject and
                // endGroup.
                result.offsetX = offsetX;
                result.offsetY = offsetY;
                if (renderObject != null) renderObject(this);
                renderEngine.endGroup();
            }

            return result;
        }

        public void drawGroup(string name = null, IRegion style = null, ITransformMatrix font = null,
            ChartViewAction renderObject = null)
        {
            if (renderEngine == null) return;
            // With no name (null or empty as HashHelper judges it), no style and no font,
            // renderObject runs directly without a group around it.
            if (HashHelper._isNullOrEmptyString(name) && style == null && font == null)
            {
                if (renderObject != null) renderObject(this);
                return;
            }

            // Otherwise renderObject is wrapped in startGroup/endGroup, so what it draws falls
            // inside the group; an exception thrown by renderObject skips endGroup.
            renderEngine.startGroup(name, style, font);
            if (renderObject != null) renderObject(this);
            renderEngine.endGroup();
        }

        public void drawPath(IPath path, PathFillType fillType, LineCap cap, LineJoin join, IRegion style = null,
            ITransformMatrix font = null)
        {
            if (renderEngine == null) return;
            renderEngine.drawPath(path, fillType, cap, join, style, font);
        }

        public void drawRect(double x, double y, double width, double height, IRegion style = null,
            ITransformMatrix font = null)
        {
            // Besides zero sizes, a negative width or height also skips drawing; for example,
            // width 10 with height -2 draws nothing.
            if (renderEngine == null) return;
            //Does not draw it in case it's 0 size.
            if (width <= 0 || height <= 0) return;
            renderEngine.drawRect(x, y, width, height, style, font);
        }

        public void drawLine(double x1, double y1, double x2, double y2, IRegion style = null,
            ITransformMatrix font = null)
        {
            if (renderEngine == null) return;
            // The check is exact equality on both ends, so (5,5)-(5,5) is skipped while
            // (5,5)-(5,5.001) is drawn.
            if (x1 == x2 && y1 == y2) return; //0 length line is not drawn.
            renderEngine.drawLine(x1, y1, x2, y2, style, font);
        }

        public void drawLines(List<double> xs, List<double> ys, IRegion style = null, ITransformMatrix font = null)
        {
            if (renderEngine == null) return;
            // Unlike drawRect and drawLine, the point lists are passed through with no check for
            // empty or single-point input.
            renderEngine.drawLines(xs, ys, style, font);
        }

        public void drawPolygon(List<double> xs, List<double> ys, IRegion style = null, ITransformMatrix font = null)
        {
            if (renderEngine == null) return;
            renderEngine.drawPolygon(xs, ys, style, font);
        }

        public void drawEllipse(double cx, double cy, double width, double height, IRegion style = null,
            ITransformMatrix font = null)
        {
            if (renderEngine == null) return;
            renderEngine.drawEllipse(cx, cy, width, height, style, font);
        }

        public void drawImage(IImageInfo image, double x, double y, double width, double height, IRegion style = null,
            ITransformMatrix font = null)
        {
            if (renderEngine == null) return;
            renderEngine.drawImage(image, x, y, width, height, style, font);
        }

        public void drawSingleLineString(string t, double x, double y, IRegion style = null,
            ITransformMatrix font = null)
        {
            if (renderEngine == null) return;
            // Text goes through the chosen single-line API, which receives the context as its
            // target, rather than straight to the context.
            _drawSingleLineStringRenderApi.drawSingleLineString(renderEngine, t, x, y, style, font);
        }

        public void drawMultiLineString(string m, IRectangle li, TextOverflow ov,
            GrapeCity.DataVisualization.Options.HAlign hAlign, IRegion style = null, ITransformMatrix font = null,
            List<string> finalLines = null)
        {
            if (renderEngine == null) return;
            // The wrap policy comes from the chosen multi-line measurer, so drawing wraps text
            // with the same policy used for measuring.
            _drawMultiLineStringRenderApi.drawMultiLineString(renderEngine, wordWrapPolicy, m, li, ov, hAlign, style,
                font, finalLines);
        }

        public void drawMultiLines(List<ITextLineMetric> lines, IRectangle li,
            GrapeCity.DataVisualization.Options.HAlign AlignH, IRegion style = null, ITransformMatrix font = null)
        {
            if (renderEngine == null) return;
            _drawMultiLinesRenderApi.drawMultiLines(renderEngine, lines, li, AlignH, style, font);
        }

        public void drawDonut(double x, double y, double radialDistance, double segmentHeight, double startAngle,
            double sweepAngle, IRegion style = null, ITransformMatrix font = null)
        {
            if (renderEngine == null) return;
            _drawDonutRenderApi.drawDonut(renderEngine, x, y, radialDistance, segmentHeight, startAngle, sweepAngle,
                style, font);
        }

        public void startReferenceGroup(IGroupNode referenceGroup)
        {
            // Reference groups are silently skipped when the context does not implement
            // IGroupRenderer.
            if (renderEngine == null ||
                !(renderEngine is IGroupRenderer)) return;
            (renderEngine as IGroupRenderer).startReferenceGroup(referenceGroup);
        }

        public void endReferenceGroup()
        {
            if (renderEngine == null ||
                !(renderEngine is IGroupRenderer)) return;
            (renderEngine as IGroupRenderer).endReferenceGroup();
        }

        public double? fillOpacity
        {
            // Each style property reads and writes the context directly, so the renderer keeps no
            // style values of its own; without a context, writes are dropped and reads give null.
            get { return renderEngine != null ? renderEngine.fillOpacity : (double?) null; }
            set
            {
                if (renderEngine != null) renderEngine.fillOpacity = value;
            }
        }

        public IColor fill
        {
            get { return renderEngine != null ? renderEngine.fill : null; }
            set
            {
                if (renderEngine != null) renderEngine.fill = value;
            }
        }

        public double? strokeOpacity
        {
            get { return renderEngine != null ? renderEngine.strokeOpacity : (double?) null; }
            set
            {
                if (renderEngine != null) renderEngine.strokeOpacity = value;
            }
        }

        public IColor stroke
        {
            get { return renderEngine != null ? renderEngine.stroke : null; }
            set
            {
                if (renderEngine != null) renderEngine.stroke = value;
            }
        }

        public double? strokeWidth
        {
            get { return renderEngine != null ? renderEngine.strokeWidth : (double?) null; }
            set
            {
                if (renderEngine != null) renderEngine.strokeWidth = value;
            }
        }

        public string strokeDasharray
        {
            get { return renderEngine != null ? renderEngine.strokeDasharray : null; }
            set
            {
                if (renderEngine != null) renderEngine.strokeDasharray = value;
            }
        }

        public bool? scalingStroke
        {
            get { return renderEngine != null ? renderEngine.scalingStroke : (bool?) null; }
            set
            {
                if (renderEngine != null) renderEngine.scalingStroke = value;
            }
        }

        public string fontFamily
        {
            get { return renderEngine != null ? renderEngine.fontFamily : null; }
            set
            {
                if (renderEngine != null) renderEngine.fontFamily = value;
            }
        }

        public string fontSize
        {
            get { return renderEngine != null ? renderEngine.fontSize : null; }
            set
            {
                if (renderEngine != null) renderEngine.fontSize = value;
            }
        }

        public string fontWeight
        {
            get { return renderEngine != null ? renderEngine.fontWeight : null; }
            set
            {
                if (renderEngine != null) renderEngine.fontWeight = value;
            }
        }

        public FontStyle? fontStyle
        {
            // Unlike the other style getters, this one gives FontStyle.normal instead of null when
            // there is no context.
            get { return renderEngine != null ? renderEngine.fontStyle : FontStyle.normal; }
            set
            {
                if (renderEngine != null) renderEngine.fontStyle = value;
            }
        }

        public double? textOpacity
        {
            get { return renderEngine != null ? renderEngine.textOpacity : (double?) null; }
            set
            {
                if (renderEngine != null) renderEngine.textOpacity = value;
            }
        }

        public string textFill
        {
            get { return renderEngine != null ? renderEngine.textFill : null; }
            set
            {
                if (renderEngine != null) renderEngine.textFill = value;
            }
        }

        public bool? textOverline
        {
            get { return renderEngine != null ? renderEngine.textOverline : (bool?) null; }
            set
            {
                if (renderEngine != null) renderEngine.textOverline = value;
            }
        }

        public bool? textLineThrough
        {
            get { return renderEngine != null ? renderEngine.textLineThrough : (bool?) null; }
            set
            {
                if (renderEngine != null) renderEngine.textLineThrough = value;
            }
        }

        public bool? textUnderline
        {
            get { return renderEngine != null ? renderEngine.textUnderline : (bool?) null; }
            set
            {
                if (renderEngine != null) renderEngine.textUnderline = value;
            }
        }

        public TextWritingMode? textWritingMode
        {
            get { return renderEngine != null ? renderEngine.textWritingMode : (TextWritingMode?) null; }
            set
            {
                if (renderEngine != null) renderEngine.textWritingMode = value;
            }
        }

        public IWordWrapper wordWrapPolicy
        {
            // Reads the chosen measurer, not the context, so it gives a value even when the
            // context is null.
            get { return _measureMultiLineStringRenderApi.wordWrapPolicy; }
        }

        public IInterfaceQueryable queryInterface(string name)
        {
            // The name match is exact and case-sensitive; both names return the renderer itself,
            // and any other name gives null.
            if (name == "style" ||
                name == "componentStyle") return this;
            return null;
        }
    }
}
