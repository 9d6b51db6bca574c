/*
 * Lays out, draws and hit-tests a block of multi-line text for a chart annotation, inside a frame
 * padded by the stroke width. The constructor stores the overflow and alignment settings, and the
 * text and width limits are set afterwards through properties. LayoutAttachment gives the text to
 * the shape object, and _initializeTextElement sizes that shape before the base layout runs.
 * RenderContent draws the frame, centers the text vertically, clips it when it is larger than the
 * inner box, and stores the drawn rectangle in m_plot. _contains hit-tests against m_plot, so it
 * returns false until a render has stored one.
 */
using GrapeCity.DataVisualization.Options;
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <inheritdoc />
    internal class TextAnnotation : AnnotationLabel2
    {
        private readonly TextOverflow? m_textOverflow;
        private readonly HAlign? m_textAlign;
        /// <summary>
        /// Written only by RenderContent, in coordinates before matrixSource is applied; it stays
        /// null until the first successful render.
        /// </summary>
        private IRectangle m_plot;
        private string m_text;
        /// <summary>
        /// Starts from a value in the embedded table, and the setter never lets it become
        /// non-positive.
        /// </summary>
        private double m_maxWidth;
        /// <summary>
        /// When non-null, this replaces maxWidth in _initializeTextElement.
        /// </summary>
        private double? m_fixedWidth;

        #region _initialize
        /// <summary>
        /// Constructs <see cref="TextAnnotation"/> instance.
        /// </summary>
        /// <param name="textOverflow">Specifies the text overflow condition.</param>
        /// <param name="textAlign">Specifies the text horizontal string alignment within available space.</param>
        public TextAnnotation(TextOverflow? textOverflow, HAlign? textAlign)
        {
            m_maxWidth = EmbeddedArrays.GetDouble(31);
            m_textOverflow = textOverflow;
            m_textAlign = textAlign;
        }
        #endregion
        #region public: properties
        /// <summary>
        /// Gets or sets fixed width for text box. Has priority over <see cref="maxWidth"/>.
        /// Use positive value to apply fixed width.
        /// </summary>
        public double? fixedWidth
        {
            get { return m_fixedWidth; }
            set
            {
                // Zero, negative and NaN values all fail "value > 0", so they clear the fixed
                // width instead of keeping the old one; after that, maxWidth applies again.
                if (value != null && !(value > 0))
                {
                    // fixed width must be greater than 0.
                    m_fixedWidth = null;
                    return;
                }

                m_fixedWidth = value;
            }
        }

        /// <summary>
        /// Gets or sets maximum text width.
        /// </summary>
        public double maxWidth
        {
            get { return m_maxWidth; }
            set
            {
                // The negated test also rejects NaN. Unlike fixedWidth, an invalid value leaves
                // the previous width in place.
                if (!(value > 0))
                    return;
                m_maxWidth = value;
            }
        }

        /// <summary>
        /// Gets or sets text.
        /// </summary>
        public string text
        {
            get { return m_text; }
            set
            {
                // Null is ignored and the previous text is kept. An empty string is stored, and
                // LayoutAttachment then skips layout.
                if (value == null)
                    return;
                m_text = value;
            }
        }
        #endregion

        #region protected: properties
        /// <summary>
        /// Gets not nullable text overflow.
        /// </summary>
        protected TextOverflow GetTextOverflow()
        {
            return EnumHelper._toNonNullEnum(m_textOverflow, TextOverflow.None);
        }

        /// <summary>
        /// Gets not nullable text align.
        /// </summary>
        protected HAlign GetHorizontalAlign()
        {
            // Without overflow handling, a missing alignment defaults to Left; with any overflow
            // mode it defaults to HAlign.Default.
            return GetTextOverflow() == TextOverflow.None ? EnumHelper._toNonNullEnum(m_textAlign, HAlign.Left) : EnumHelper._toNonNullEnum(m_textAlign, HAlign.Default);
        }
        #endregion
        #region protected:  methods
        /// <inheritdoc />
        protected override IRotatableShape CreateMatrixTransformInfo()
        {
            return new TextPlotData();
        }

        /// <inheritdoc />
        protected override void LayoutAttachment(IChartRenderer renderer, IAttachmentAgent measureResult, IRenderContext attachmentAgent)
        {
            // With no text, both the sizing and the base layout are skipped.
            if (m_text == null || m_text == "")
                return;
            var matrixTransformInfo = _getMatrixTransformInfo() as ITextShape2;
            matrixTransformInfo._setText(m_text);
            _initializeTextElement(renderer, matrixTransformInfo);
            base.LayoutAttachment(renderer, measureResult, attachmentAgent);
        }

        /// <inheritdoc />
        protected override void RenderLabelContent(IChartRenderer renderer, IRenderContext attachmentAgent)
        {
            var matrixTransformInfo = _getMatrixTransformInfo() as ITextShape2;
            // The extra styled pass runs only when the shape reports a lerped value of true; a
            // null result counts as false.
            if (_equalsTruthy(matrixTransformInfo._getLerped()))
            {
                // Layout is repeated with the annotation style applied, so measurement uses the
                // same style as drawing; restoreTransform then undoes the styled state.
                renderer.beginTransform();
                StyleBuilder._applyAllStyle(renderer, _annotationStyle());
                PrepareCanvas(renderer);
                _transformByMatrix(renderer, _attachmentAgent(), attachmentAgent);
                renderer.restoreTransform();
            }
            base.RenderLabelContent(renderer, attachmentAgent);
        }

        private bool _equalsTruthy(bool? a)
        {
            if (a == null)
                return false;
            var a1 = a;
            var a0 = a1 != null ? a1 == true : (bool?)null;
            // a is known to be non-null here, so this returns its value.
            return a0!.Value;
        }

        private void _transformByMatrix(IChartRenderer renderer, IAttachmentAgent measureResult, IRenderContext attachmentAgent)
        {
            var matrixTransformInfo = _getMatrixTransformInfo() as ITextShape2;
            // The connection point is copied before the layout is repeated and restored
            // afterwards. The shape's size can change, but its anchor stays where it was.
            var connectionPoint = matrixTransformInfo._getConnectionPoint()!.clone();
            _initializeTextElement(renderer, matrixTransformInfo);
            base.LayoutAttachment(renderer, measureResult, attachmentAgent);
            matrixTransformInfo._setConnectionPoint(connectionPoint.x, connectionPoint.y);
        }

        /// <inheritdoc />
        protected override void RenderContent(IChartRenderer renderer, IRenderContext attachmentAgent)
        {
            var local = new
            {
                matrixTransformInfo = (_getMatrixTransformInfo() as ITextShape2)!,
            };

            // When there is no text or connection point, nothing is drawn and m_plot keeps its
            // previous value.
            if (local.matrixTransformInfo._getText() == null || local.matrixTransformInfo._getConnectionPoint() == null)
                return;

            // The frame is drawn unless the fill is transparent and the stroke has no width.
            if (!ColorBuilder._isTransparent(renderer.fill) || renderer.strokeWidth > 0)
                base.RenderContent(renderer, attachmentAgent);

            // The stroke width is used as padding on every side of the text.
            var padding = GetStrokeWidth();
            // The inner box is the shape size minus padding on both sides, plus an adjustment from
            // the embedded table.
            var maxWidth = local.matrixTransformInfo._getWidth() - padding * 2 + EmbeddedArrays.GetDouble(61);
            var maxHeight = local.matrixTransformInfo._getHeight() - padding * 2 + EmbeddedArrays.GetDouble(61);
            var size = renderer.measureMultiLineString(local.matrixTransformInfo._getText(), maxWidth, GetTextOverflow());

            //if maxHeight or maxWidth is not greater than zero, cannot draw the content
            if (maxHeight <= 0)
                return;

            if (maxWidth <= 0)
                return;

            // Centers the text vertically. For example, with height 50, padding 2 and text height
            // 20, the offset is (50 - 4 - 20) / 2 = 13, so the text starts at top + 15. Text
            // taller than the box gets an offset of 0.
            var top = local.matrixTransformInfo._getTop() + padding + Math.Max((local.matrixTransformInfo._getHeight() - padding * 2 - size.size.height) / 2, 0);

            renderer.drawGroup(null, null, matrixSource, gt =>
            {
                // The clip is null unless the measured text is larger than the inner box.
                var clipPath = _createClip(local.matrixTransformInfo, size, padding, maxWidth, top, maxHeight);

                gt.drawGroup(null, clipPath, null, gt1 =>
                {
                    var clipPlot = GeometryFactory.buildRectangle(local.matrixTransformInfo._getLeft() + padding, top, maxWidth, size.size.height);

                    gt1.drawMultiLineString(local.matrixTransformInfo._getText()!, clipPlot, GetTextOverflow(), GetHorizontalAlign());
                    // This is saved for hit-testing in _contains.
                    m_plot = clipPlot;
                });
            });
        }

        private IRegion? _createClip(ITextShape2 content, IMultiLineMetrics size, double padding, double maxWidth, double top, double maxHeight)
        {
            // Clips to the padded inner box when the measured text is wider or taller than the
            // space available.
            if (size.size.width > maxWidth || size.size.height > maxHeight)
                return RegionBuilder.defaultRegionBuilder.buildRectangleRegion(content._getLeft() + padding, top, maxWidth, maxHeight);

            return null;

        }
        /// <inheritdoc />
        public override bool _contains(double x, double y)
        {
            var point = GeometryFactory.buildPoint(x, y);
            // Maps the point back through the inverse of matrixSource, in place, so it can be
            // compared with m_plot.
            if (matrixSource != null)
                TransformHelper._transformPoint(matrixSource.invert(), point, point);

            if (m_plot == null)
                return false;

            return m_plot.contains(point);
        }

        private void _initializeTextElement(IChartRenderer renderer, ITextShape2 matrixTransformInfo)
        {
            var text = matrixTransformInfo._getText()!;
            var padding = GetStrokeWidth();
            var textOverflow = GetTextOverflow();
            IMultiLineMetrics size;

            // With no fixed width, the text is measured within maxWidth minus padding. For
            // example, with maxWidth 100, padding 2 and text 40 wide, the width is min(42, 100) +
            // 2 = 44.
            if (m_fixedWidth == null)
            {
                size = renderer.measureMultiLineString(text, maxWidth - padding, textOverflow);
                matrixTransformInfo._setWidth(Math.Min(size.size.width + padding, maxWidth) + padding);
            }
            else
            {
                // With a fixed width, the box is fixedWidth plus padding whatever the text's
                // width, and the text wraps or overflows inside it.
                size = renderer.measureMultiLineString(text, (double)m_fixedWidth - padding, textOverflow);
                matrixTransformInfo._setWidth((double)m_fixedWidth + padding);
            }

            // The height always fits the measured text plus padding at top and bottom.
            matrixTransformInfo._setHeight(size.size.height + padding * 2);
        }
        #endregion
    }
}
