/*
 * Measures and places the tick labels of an axis drawn inside the middle strip of a mirrored
 * cartesian layout. _measure reports the label width plus horizontal padding as the axis
 * thickness. Layout depends on the content rectangle that MirroredAxisLayoutPolicy puts on the
 * render context only around its layout call. With that rectangle, the labels are measured first
 * and then centered in the padded band at their ticks' scale positions, after which overlaps and
 * margins are handled.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianAxisLabelsView : ChartAxis2<ICartesianCoordinateSystemView>
    {
        public CartesianAxisLabelsView(ICartesianCoordinateSystemView coordinateSystemView, ILayoutContext context) : base(coordinateSystemView, context)
        {
        }

        public override IAxisSizeMeasure _measure(IChartRenderer renderer, ISize availableSize)
        {
            ISize desiredSize = GeometryFactory.buildSize(availableSize.height, 0);
            // tickSizes is spliced from index 0 before measuring, and the value appended after the
            // transform is restored is the axis thickness.
            ArrayExtensions.splice(tickSizes, 0, null, Array.Empty<double>());
            _scaleModel._scale._refresh();
            double axisSize = 0;
            ISize labelsSize = null;
            renderer.beginTransform();
            ChartStyleConverter._applyStyleOption(renderer, GetStyle());
            ChartStyleConverter._applyTextStyleOption(renderer, GetTextStyle());
            if (_labels() != AxisPosition.None)
            {
                PaddingOption padding = GetLabelPadding();
                double paddingLeft = (padding != null && padding.left != null) ? padding.left.value : 0;
                double paddingRight = (padding != null && padding.right != null) ? padding.right.value : 0;
                // With no padding option, the default label padding counts on both sides; with an
                // option, a missing side counts as 0. For example, left 4 with right unset gives
                // 4, and labels 50 wide then give an axis size of 54. Padding is added only when
                // the labels have a positive width, so an empty axis stays at 0.
                double labelPadding = padding == null ? definition._getDefaultLabelPadding() * 2 : (paddingLeft + paddingRight);
                labelsSize = pxx(renderer, availableSize);
                axisSize += labelsSize.width;
                if (axisSize > 0)
                {
                    axisSize += labelPadding;
                }
            }
            // availableSize is changed in place, so the caller sees only the width left after this
            // axis.
            availableSize.width -= axisSize;
            renderer.restoreTransform();
            ArrayExtensions.Append(tickSizes, new double[] { axisSize });
            if (pxt())
            {
                desiredSize.height = minimumAxisSize;
            }
            else
            {
                desiredSize.height = axisSize;
            }
            // An axis whose position is None reports a zero desired size, while the other sizes
            // are still returned; labelsSize stays null when labels are off.
            return new ChartSizes(_position() == AxisPosition.None ? GeometryFactory.buildSize(0, 0) : desiredSize, GeometryFactory.buildSize(desiredSize.width, 0), GeometryFactory.buildSize(desiredSize.width, axisSize), labelsSize, null);
        }

        protected override void OnLayoutRender(IChartRenderer renderer, IRectangle rect, IRenderContext context)
        {
            IRectangle content = context._lineCartesianCoordinateSystemContent;
            SetRectangle(GeometryFactory.buildRectangle(rect.left, rect.top, rect.height, rect.width));
            // When this context field is null, the rectangle is still recorded, but no labels are
            // arranged, margins are not adjusted and plotRect keeps its previous value.
            if (content == null)
            {
                return;
            }
            if (content.width < 0)
            {
                content.width = 0;
            }
            if (content.height < 0)
            {
                content.height = 0;
            }
            _scaleModel._scale._refresh();
            plotRect = content;
            ArrangeEndLabels(renderer, GeometryFactory.buildRectangle(rect.left, rect.top, rect.height, rect.width), context);
            // Overlap handling through pya runs for every setting other than Show, and
            // AdjustMargins runs in either case.
            if (GetOverlappingLabels() != OverlappingLabels.Show)
            {
                pya(context);
            }
            AdjustMargins();
        }

        protected override void ArrangeEndLabels(IChartRenderer renderer, IRectangle rect, IRenderContext context)
        {
            renderer.beginTransform();
            ChartStyleConverter._applyTextStyleOption(renderer, GetTextStyle());
            ChartStyleConverter._applyTextStyleOption(renderer, GetLabelStyle());
            List<IAxisPart> tickLabelViews = _majorTickLabelViews();
            double? correctAngle = _getCorrectAngle();
            double angle = correctAngle.Value;
            // Every label is measured in this first pass before any is positioned, so the second
            // pass can read each measured size.
            foreach (IAxisPart tickLabelView in tickLabelViews)
            {
                if (_labels() != AxisPosition.None)
                {
                    ISize measureSize = pyb(renderer, rect.size, tickLabelView, tickLabelViews.Count, _getCorrectAngle().Value);
                    tickLabelView._measure(renderer, measureSize);
                }
            }
            foreach (IAxisPart tickLabelView in tickLabelViews)
            {
                ISize labelSize = _labels() != AxisPosition.None ? tickLabelView._textView()._getMeasureInfo()._size : GeometryFactory.buildSize(0, 0);
                double? position = _scaleModel._scale.value(new double?(tickLabelView.tick));
                // A tick that the scale maps to null or NaN is hidden and skipped, so it gets no
                // location or layout.
                if (!position.HasValue || NumberUtil.isNaN(position))
                {
                    tickLabelView._visible = false;
                    continue;
                }
                double paddingLeft = definition._getDefaultLabelPadding();
                double paddingRight = definition._getDefaultLabelPadding();
                PaddingOption padding = GetLabelPadding();
                // This follows the same padding rule as _measure: the default applies on both
                // sides unless a padding option exists, and then its missing sides count as 0.
                if (padding != null)
                {
                    paddingLeft = padding.left != null ? padding.left.value : 0;
                    paddingRight = padding.right != null ? padding.right.value : 0;
                }
                IRectangle labelsRect = GeometryFactory.buildRectangle(rect.left + paddingLeft, rect.top, rect.width - paddingLeft - paddingRight, rect.height);
                double radians = HashHelper._degreeToRadian(angle);
                // For example, rect left 100 and width 60 with padding 5 and 5 give a band from
                // 105 to 155 with center x 130. A 20 by 10 label at position 200 is then laid out
                // at (120, 195, 20, 10); with labels off, its size is 0 by 0.
                IPoint2 center = GeometryFactory.buildPoint(labelsRect.center.x, position.Value);
                tickLabelView._setTextAngle(new double?(angle));
                tickLabelView._setTextLocation(center);
                tickLabelView._setRotatedRectangle(new RotatedRectangle(center.x, center.y, labelSize.width, labelSize.height, radians));
                tickLabelView._layout(renderer, GeometryFactory.buildRectangle(center.x - labelSize.width / 2, center.y - labelSize.height / 2, labelSize.width, labelSize.height), context);
            }
        }

        protected override void __n5af998ccac1c3cee4f1c4d7b(IChartRenderer renderer, IRenderContext context)
        {
            DrawLabels(renderer, context);
        }
    }
}
