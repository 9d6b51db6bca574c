/*
 * Builds, lays out and renders data labels for a chart plot's points. CreateLabel turns each point
 * view into a DataLabelView3 with text content, offset, shape and a registry of attachment agents
 * chosen by the point's kind. LayoutLabels runs the base layout. For top-N or bottom-N cartesian
 * plots it then re-lays labels that spill past the inner plot area and shifts every label back
 * inside the plot outline, and last it prepares the shared layout element. The render step uses
 * the overlapping-labels option to choose between that layout element, an overlap resolver, or
 * drawing the labels not marked as overlapping.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Basic;
using GrapeCity.DataVisualization.Interopt.Charting.DataVariables;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {

    /// <summary>
    /// Base class of data label view.
    /// Data label view is a collection of data label with some method for render and layout data label.
    /// </summary>
    /// <typeparam name="TDef">Defination of data label shares with data label view.</typeparam>
    /// <typeparam name="TOption">Option of data label.</typeparam>
    /// <typeparam name="TDataLabel">Type of data label</typeparam>
    internal class DataLabelContainerView<TDef, TOption, TDataLabel> : LabelBuilderBase<TDef, TOption, TDataLabel, DataLabelView3>
        where TDef : IPlotView
        where TDataLabel : IDataLabelDefinition, IOptionProvider<TOption>
        where TOption : IDataLabelPlacement {

        /// <summary>
        /// Created on the first LayoutLabels call and reinitialized with the current labels on each
        /// later call. The render step uses it in one overlap mode, so layout must run before
        /// rendering.
        /// </summary>
        private IChartElement4 layoutElement;

        public DataLabelContainerView(TDef plotView, TDataLabel definition) : base(plotView, definition) {
        }

        /// <summary>
        /// Returns null, so the point gets no label, when it has no label text, when it is neither
        /// an IPointView nor a DataPointView, or when no attachment agent fits its kind.
        /// </summary>
        protected override DataLabelView3 CreateLabel(IPointView2 pointView) {
            ITextContent text = pointView._dataLabel();
            if (text == null) {
                return null;
            }

            if (!(pointView is IPointView || pointView is DataPointView)) {
                return null;
            }

            IDataLabelPlacement option = pointView._getTextOption() as IDataLabelPlacement;
            IJunctionLayoutable content = CreateLabelContent(text, pointView, option);
            DataLabelView3 label = CreateDataLabelView(pointView, content, option);
            if (label == null) {
                return null;
            }

            // Agents depend on the point's kind. A cartesian chart point gets two agents, a
            // data-label and a plain label attachment. A donut point gets a polar data-label
            // attachment and a funnel point a cartesian label attachment. A DataPointView that is
            // not an IPointView gets a polar label attachment. Any other IPointView leaves agents
            // null, and the label is dropped.
            IAttachmentAgentProvider agents = null;
            if (pointView is IPointView) {
                if (pointView is IChartPointView) {
                    AttachmentAgent[] cartesianAgents = new AttachmentAgent[EmbeddedArrays.GetInt(2)];
                    cartesianAgents[EmbeddedArrays.GetInt(0)] = (new CartesianDataLabelAttachment<IChartPointView>(pointView as IChartPointView, option, content));
                    cartesianAgents[EmbeddedArrays.GetInt(1)] = (new CartesianLabelAttachment<IChartPointView>(pointView as IChartPointView, option, content));
                    agents = new AttachmentAgentRegistry(cartesianAgents);
                }
                else {
                    if (pointView is DonutPointView) {
                        AttachmentAgent[] donutAgents = new AttachmentAgent[EmbeddedArrays.GetInt(1)];
                        donutAgents[EmbeddedArrays.GetInt(0)] = (new PolarDataLabelAttachment<DonutPointView>(pointView as DonutPointView, option, content));
                        agents = new AttachmentAgentRegistry(donutAgents);
                    }
                    else {
                        if (pointView is IFunnelLayout) {
                            AttachmentAgent[] funnelAgents = new AttachmentAgent[EmbeddedArrays.GetInt(1)];
                            funnelAgents[EmbeddedArrays.GetInt(0)] = (new CartesianLabelAttachment<IFunnelLayout>(pointView as IFunnelLayout, option, content));
                            agents = new AttachmentAgentRegistry(funnelAgents);
                        }
                    }
                }
            }
            else {
                if (pointView is DataPointView) {
                    AttachmentAgent[] polarAgents = new AttachmentAgent[EmbeddedArrays.GetInt(1)];
                    polarAgents[EmbeddedArrays.GetInt(0)] = (new PolarLabelAttachment<DataPointView>(pointView as DataPointView, option, content));
                    agents = new AttachmentAgentRegistry(polarAgents);
                }
            }

            if (content == null || agents == null) {
                return null;
            }

            label.BindAgent(agents);
            return label;
        }

        /// <summary>
        /// The parsed offset sets xOffset and yOffset only when it parses to a point. The option's
        /// shape content is used only when both shape and content are set; otherwise the label
        /// keeps its defaults.
        /// </summary>
        private DataLabelView3 CreateDataLabelView(IPointView2 pointView, IJunctionLayoutable content, IDataLabelPlacement option) {
            DataLabelView3 label = new DataLabelView3(pointView, option);
            IPoint offset = ChartGeometryHelpers._parseCoordinateValue(option.offset);
            label._setContent(content);
            if (offset != null) {
                label.xOffset = offset.x;
                label.yOffset = offset.y;
            }

            if (option.shape != null && option.shape.content != null) {
                label.shape = option.shape.content;
            }

            return label;
        }

        /// <summary>
        /// Wraps the text in a junction shape styled from the option. Shape center and scale are
        /// each read as two entries of their arrays and set only when present. The option's
        /// position is applied last.
        /// </summary>
        private IJunctionLayoutable CreateLabelContent(ITextContent text, IPointView2 pointView, IDataLabelPlacement option) {
            eyu content = new eyu(text.Text, nqe(option), nqf(option));
            content.backgroundStyle = option.style;
            if (option.shape != null && option.shape.labelCenter != null) {
                content._setShapeLocation(ArrayExtensions.Get(option.shape.labelCenter, EmbeddedArrays.GetInt(0)), ArrayExtensions.Get(option.shape.labelCenter, EmbeddedArrays.GetInt(1)));
            }

            if (option.shape != null && option.shape.shapeScale != null) {
                content._setShapeScale(ArrayExtensions.Get(option.shape.shapeScale, EmbeddedArrays.GetInt(0)), ArrayExtensions.Get(option.shape.shapeScale, EmbeddedArrays.GetInt(1)));
            }

            content._position(option.position);
            return content;
        }

        private List<DataLabelView3> GetLabels() {
            return nqc;
        }

        /// <summary>
        /// Order matters. The base layout gives each label its bounds, and the overflow pass
        /// re-lays labels that cross the inner plot area. The clamp runs after that pass so the
        /// final positions sit inside the outline. The layout element then receives the settled
        /// labels.
        /// </summary>
        protected override void LayoutLabels(IChartRenderer renderer, IRenderContext context) {
            base.LayoutLabels(renderer, context);
            RelayoutOverflowingLabels(renderer, (IPlotView)_owner, GetLabels(), context);
            ClampLabelsToOutline(renderer, (IPlotView)_owner, GetLabels(), context);
            if (layoutElement == null) {
                layoutElement = ChartItemFactory.build((IPlotView)_owner, (IDataLabelPlacement)_getOption());
            }

            layoutElement.Initialize(GetLabels(), context);
        }

        /// <summary>
        /// Nothing is drawn when the context turns label rendering off. In one overlapping-labels
        /// mode, the layout element drives drawing through a callback to RenderVisibleLabels. In
        /// two other modes, the overlap resolver marks labels first and the visible ones are drawn
        /// afterwards. Any other mode draws the visible labels at once.
        /// </summary>
        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer renderer, IRenderContext context) {
            if (!context._renderLabel) {
                return;
            }

            TOption option = _getOption();
            if ((int)option.overlappingLabels == EmbeddedArrays.GetInt(19)) {
                layoutElement._layout(new RenderAction(() => RenderVisibleLabels(renderer, context)), context);
                return;
            }

            option = _getOption();
            if ((int)option.overlappingLabels != EmbeddedArrays.GetInt(14)) {
                option = _getOption();
                if ((int)option.overlappingLabels != EmbeddedArrays.GetInt(2)) {
                    RenderVisibleLabels(renderer, context);
                    return;
                }
            }

            nqd()._applyOverlap(this);
            RenderVisibleLabels(renderer, context);
        }

        /// <summary>
        /// Maps one overlapping-labels value onto another before the base class picks a resolver,
        /// so both values share one resolver.
        /// </summary>
        protected override ILabelOverlapResolver __ncbed2ec1955a7f1786006537(OverlappingLabels overlappingLabels) {
            if ((int)overlappingLabels == EmbeddedArrays.GetInt(2)) {
                overlappingLabels = (OverlappingLabels)EmbeddedArrays.GetInt(14);
            }

            return base.__ncbed2ec1955a7f1786006537(overlappingLabels);
        }

        /// <summary>
        /// Draws a label when its overlap flag is unset or false, so labels the resolver marked as
        /// overlapping are left out.
        /// </summary>
        private void RenderVisibleLabels(IChartRenderer renderer, IRenderContext context) {
            foreach (DataLabelView3 label in GetLabels()) {
                bool? overlap = label._getOverlap();
                if (!overlap.HasValue || !overlap.Value) {
                    label._render(renderer, context);
                }
            }
        }

        /// <summary>
        /// True only for a CartesianPlotView3 whose plot definition uses the TopN or BottomN axis
        /// mode; both passes below return early otherwise.
        /// </summary>
        private bool IsTopOrBottomAxisMode(IPlotView plotView) {
            if (plotView is CartesianPlotView3 && plotView._getPlotDefinition()._plotConfigOption.axisMode == AxisMode.BottomN) {
                return true;
            }

            if (plotView is CartesianPlotView3 && plotView._getPlotDefinition()._plotConfigOption.axisMode == AxisMode.TopN) {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Returns early when there is no inner plot area, and checks only labels with one specific
        /// position. With swapped axes, a label overflows when it sticks out past the left or right
        /// edge by more than the tolerance. Otherwise the top and bottom edges are checked the same
        /// way.
        /// </summary>
        private void RelayoutOverflowingLabels(IChartRenderer renderer, IPlotView plotView, List<DataLabelView3> labels, IRenderContext context) {
            if (!IsTopOrBottomAxisMode(plotView)) {
                return;
            }

            IRectangle plotArea = context._innerPlotAreaRect;
            if (plotArea == null) {
                return;
            }

            List<double> tolerances = new List<double> { EmbeddedArrays.GetDouble(27), EmbeddedArrays.GetDouble(27), EmbeddedArrays.GetDouble(27), EmbeddedArrays.GetDouble(27) };
            bool swapAxes = ((CartesianPlotView3)plotView)._getSwapAxes();
            foreach (DataLabelView3 label in labels) {
                if ((int)label.option.position != EmbeddedArrays.GetInt(2)) {
                    continue;
                }

                IRectangle bounds = label._getBoundingRectangle();
                if (bounds == null) {
                    continue;
                }

                bool overflows = EmbeddedArrays.GetInt(0) != 0;
                if (swapAxes) {
                    if (plotArea.left - bounds.left > ArrayExtensions.Get(tolerances, EmbeddedArrays.GetInt(14))
                        || bounds.right - plotArea.right > ArrayExtensions.Get(tolerances, EmbeddedArrays.GetInt(1))) {
                        overflows = EmbeddedArrays.GetInt(1) != 0;
                    }
                }
                else if (plotArea.top - bounds.top > ArrayExtensions.Get(tolerances, EmbeddedArrays.GetInt(0))
                    || bounds.bottom - plotArea.bottom > ArrayExtensions.Get(tolerances, EmbeddedArrays.GetInt(2))) {
                    overflows = EmbeddedArrays.GetInt(1) != 0;
                }

                // An overflowing label is laid out again with its content at another position. The
                // content's position is then reset to the value the filter matched, so the label
                // keeps its configured position for later passes.
                if (overflows) {
                    ((IJunctionShape)label._getContent())._position(new GCESPosition?((GCESPosition)EmbeddedArrays.GetInt(1)));
                    label._layoutLabel(renderer, context);
                    ((IJunctionShape)label._getContent())._position(new GCESPosition?((GCESPosition)EmbeddedArrays.GetInt(2)));
                }
            }
        }

        /// <summary>
        /// Shifts each label by the distance it sticks out of the plot outline. Top wins over
        /// bottom and left over right, so a label taller than the outline is aligned to the top
        /// edge. Example: an outline top of 10 and a label top of 4 give offsetY 6; an outline
        /// right of 100 and a label right of 120 give offsetX -20.
        /// </summary>
        private void ClampLabelsToOutline(IChartRenderer renderer, IPlotView plotView, List<DataLabelView3> labels, IRenderContext context) {
            if (!IsTopOrBottomAxisMode(plotView)) {
                return;
            }

            IRectangle outline = ((CartesianPlotView3)plotView)._getOutlineRectangle();
            if (outline == null) {
                return;
            }

            foreach (DataLabelView3 label in labels) {
                IRectangle bounds = label._getBoundingRectangle();
                if (bounds == null) {
                    continue;
                }

                double offsetX = EmbeddedArrays.GetDouble(0);
                double offsetY = EmbeddedArrays.GetDouble(0);
                if (bounds.top < outline.top) {
                    offsetY = outline.top - bounds.top;
                }
                else if (bounds.bottom > outline.bottom) {
                    offsetY = outline.bottom - bounds.bottom;
                }

                if (bounds.left < outline.left) {
                    offsetX = outline.left - bounds.left;
                }
                else if (bounds.right > outline.right) {
                    offsetX = outline.right - bounds.right;
                }

                label._translate(offsetX, offsetY);
            }
        }
    }
}
