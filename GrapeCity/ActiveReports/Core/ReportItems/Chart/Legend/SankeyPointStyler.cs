/*
 * Styles the flows of a Sankey chart for the point style pipeline of its generic base. A flow's
 * color is resolved once and cached on the flow. In the default color mode it comes from the flow
 * value color provider or a color iterator; in the other modes it comes from the source node's
 * palette color, the target node's palette color, or a gradient blended from both. Base styling
 * follows the same mode split. Selected, unselected and hover styles each apply the global, plot
 * and flow options in that order.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
using System;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SankeyPointStyler<T0> : PointStyleBuilderBase<T0> where T0 : SankeyFlowView
    {
        public SankeyPointStyler(bool flag = false) : base(flag) { }

        protected override IColor CreateColor(T0 flow)
        {
            // A cached flow._color is reused when present, so ResolveFlowColor runs only while the
            // cache is null. The legend lightness adjustment is applied on each call and its
            // result is not written back to the cache.
            IColor color = flow._color;
            if (color == null) {
                color = ResolveFlowColor(flow);
                flow._color = color;
            }
            return ApplyLegendLightness(color, flow);
        }

        private IColor ResolveFlowColor(T0 flow)
        {
            IColor color = null;
            ISankeyDataPoint flowOption = flow._getSankeyPlotView()._getSankeyPlotDefinition()._getSankeyPlotConfigOption().flow;
            SankeyColorMode mode = flowOption != null ? flowOption.colorMode : (SankeyColorMode)EmbeddedArrays.GetInt(0);
            // The default enum value takes the value-driven path. The other branches pick the
            // source palette color, the target palette color, or a gradient of both. A mode that
            // matches none of the branches leaves the color null.
            if (mode == default(SankeyColorMode))
            {
                color = GetValueColor(flow);
                if (color == null)
                {
                    // This is reached when there is no value encoding or when the provider returns
                    // null.
                    color = GetFlowColorIterator(flow._getSankeyPlotView()).Next(EmbeddedArrays.GetInt(1) != 0);
                }
            }
            else if ((int)mode == EmbeddedArrays.GetInt(1))
            {
                color = flow._getSourceNodeView()._paletteColor;
            }
            else if ((int)mode == EmbeddedArrays.GetInt(2))
            {
                color = GetNodePaletteColor(flow._getTargetNodeView());
            }
            else if ((int)mode == EmbeddedArrays.GetInt(14))
            {
                color = GetGradientColor(flow._getSourceNodeView(), flow._getTargetNodeView());
            }
            return color;
        }

        /// <summary>
        /// Same fallback as the node colorizer, but for flows: the plot definition's flow iterator,
        /// otherwise the plot area's color iterator.
        /// </summary>
        private IColorIterator GetFlowColorIterator(SankeyPlotView plotView)
        {
            IColorIterator iterator = plotView._getSankeyPlotDefinition()._getFlowColorIterator();
            if (iterator == null)
            {
                iterator = plotView._getLayoutView()._getPlotAreaView()._colorIterator;
            }
            return iterator;
        }

        private IColor GetValueColor(T0 flow)
        {
            SankeyPlotView plotView = flow._getSankeyPlotView();
            IValueColorProvider provider = plotView._getSankeyPlotDefinition()._flowValueColorProvider;
            IValueFieldEncoding encoding = plotView._getSankeyPlotDefinition()._getGenericEncodingsDefinition()._getValueEncodingDefinition();
            // Without a value encoding the provider is not consulted and null is returned, which
            // sends the caller to the color iterator.
            if (encoding != null)
            {
                IDataField field = encoding._fieldDefinition._getDataField();
                double? weight = flow._weight;
                ChartValue value = ValueConverter2.FromObject(weight);
                // The weight is first converted generically. For a date field with a present
                // weight, it is replaced by a ScriptDate wrapping the weight, so the provider
                // receives a date value rather than a plain number.
                if (field is IDateDataField)
                {
                    if (weight != null)
                    {
                        value = (ChartValue)new ScriptDate(weight, null);
                    }
                }
                return provider._colorWithValue(value);
            }
            return null;
        }

        /// <summary>
        /// Virtual so derived stylers can choose a node color differently; a null node gives null.
        /// </summary>
        protected virtual IColor GetNodePaletteColor(SankeyNodeView node)
        {
            if (node != null)
            {
                return node._paletteColor;
            }
            return null;
        }

        /// <summary>
        /// Both palette colors are needed. A null target, or a null palette color on either node,
        /// gives null, and no color comes from this path.
        /// </summary>
        protected virtual IColor GetGradientColor(SankeyNodeView source, SankeyNodeView target)
        {
            if (target != null)
            {
                IColor sourceColor = source._paletteColor;
                IColor targetColor = target._paletteColor;
                if (sourceColor != null && targetColor != null)
                {
                    return _createFlowGradientColor(sourceColor, targetColor);
                }
            }
            return null;
        }

        /// <summary>
        /// Blends two node colors into one flow color while keeping the gradient kind consistent. A
        /// pattern on either side returns the source unchanged. Solid with solid or linear, and
        /// linear with linear or solid, give a linear gradient. Solid with radial, and radial with
        /// radial or solid, give a radial gradient. Linear mixed with radial returns the source,
        /// and so does any other combination. For example, a solid "#f00" source and a solid "#00f"
        /// target give a two-stop linear gradient from "#f00" to "#00f".
        /// </summary>
        public IColor _createFlowGradientColor(IColor source, IColor target)
        {
            if (source is IPatternColor || target is IPatternColor)
            {
                return source;
            }
            if (source is ISolidColor)
            {
                if (target is ISolidColor)
                {
                    return CreateLinearGradient(((ISolidColor)source).color, ((ISolidColor)target).color);
                }
                if (target is ILinearGradient)
                {
                    // Only one stop of the target gradient is used, the one at a table index; its
                    // other stops do not reach the result.
                    return CreateLinearGradient(((ISolidColor)source).color, ArrayExtensions.Get<IGradientStop>(((ILinearGradient)target).colorStops, EmbeddedArrays.GetInt(0)).color);
                }
                if (target is IRadialGradient)
                {
                    return CreateRadialGradient(((ISolidColor)source).color, ArrayExtensions.Get<IGradientStop>(((IRadialGradient)target).colorStops, EmbeddedArrays.GetInt(0)).color);
                }
            }
            if (source is ILinearGradient)
            {
                ILinearGradient linear = (ILinearGradient)source;
                if (target is IRadialGradient)
                {
                    return source;
                }
                if (target is ILinearGradient)
                {
                    // When the source is a gradient, the stop taken from it sits at its stop count
                    // minus a table offset. That stop's color joins the chosen target stop.
                    return CreateLinearGradient(ArrayExtensions.Get<IGradientStop>(linear.colorStops, linear.colorStops.Count - EmbeddedArrays.GetInt(1)).color, ArrayExtensions.Get<IGradientStop>(((ILinearGradient)target).colorStops, EmbeddedArrays.GetInt(0)).color);
                }
                if (target is ISolidColor)
                {
                    return CreateLinearGradient(ArrayExtensions.Get<IGradientStop>(linear.colorStops, linear.colorStops.Count - EmbeddedArrays.GetInt(1)).color, ((ISolidColor)target).color);
                }
            }
            if (source is IRadialGradient)
            {
                IRadialGradient radial = (IRadialGradient)source;
                if (target is ILinearGradient)
                {
                    return source;
                }
                if (target is IRadialGradient)
                {
                    return CreateRadialGradient(ArrayExtensions.Get<IGradientStop>(radial.colorStops, radial.colorStops.Count - EmbeddedArrays.GetInt(1)).color, ArrayExtensions.Get<IGradientStop>(((IRadialGradient)target).colorStops, EmbeddedArrays.GetInt(0)).color);
                }
                if (target is ISolidColor)
                {
                    return CreateRadialGradient(ArrayExtensions.Get<IGradientStop>(radial.colorStops, radial.colorStops.Count - EmbeddedArrays.GetInt(1)).color, ((ISolidColor)target).color);
                }
            }
            return source;
        }

        private ILinearGradient CreateLinearGradient(string startColor, string endColor)
        {
            // Each gradient has two stops, at table positions, and the angle comes from a table
            // value. The radial helper below uses one table value for the center x, the center y
            // and both radii, so its start and end circles coincide.
            List<IGradientStop> stops = new List<IGradientStop>() { new ColorStop2(startColor, EmbeddedArrays.GetDouble(0)), new ColorStop2(endColor, EmbeddedArrays.GetDouble(1)) };
            return LinearGradient._fromDegree(EmbeddedArrays.GetDouble(17), stops);
        }

        private IRadialGradient CreateRadialGradient(string startColor, string endColor)
        {
            List<IGradientStop> stops = new List<IGradientStop>() { new ColorStop2(startColor, EmbeddedArrays.GetDouble(0)), new ColorStop2(endColor, EmbeddedArrays.GetDouble(1)) };
            IPoint2 center = GeometryFactory.buildPoint(EmbeddedArrays.GetDouble(27), EmbeddedArrays.GetDouble(27));
            double radius = EmbeddedArrays.GetDouble(27);
            return new RadialGradient(center, radius, center, radius, stops);
        }

        protected override void ApplySelectedStyle(IStyle2 style, T0 flow, SelectionStyleOption selection)
        {
            ChartStyleConverter._applyDataPointStyleOption(style, flow._getPlotDefinition()._getDvConfigOption().selectedStyle);
            ChartStyleConverter._applyDataPointStyleOption(style, flow._getPlotDefinition()._plotConfigOption.selectedStyle);
            ISankeyDataPoint flowOption = flow._getSankeyPlotView()._getSankeyPlotDefinition()._getSankeyPlotConfigOption().flow;
            if (flowOption != null)
            {
                ChartStyleConverter._applyDataPointStyleOption(style, flowOption.selectedStyle);
            }
        }

        protected override void ApplyUnselectedStyle(IStyle2 style, T0 flow)
        {
            ChartStyleConverter._applyDataPointStyleOption(style, flow._getPlotDefinition()._getDvConfigOption().unselectedStyle);
            ChartStyleConverter._applyDataPointStyleOption(style, flow._getPlotDefinition()._plotConfigOption.unselectedStyle);
            ISankeyDataPoint flowOption = flow._getSankeyPlotView()._getSankeyPlotDefinition()._getSankeyPlotConfigOption().flow;
            if (flowOption != null)
            {
                ChartStyleConverter._applyDataPointStyleOption(style, flowOption.unselectedStyle);
            }
        }

        /// <summary>
        /// Unlike the selected and unselected styles, hover applies no global config layer, only
        /// the plot and flow hover options.
        /// </summary>
        protected override void ApplyHoverStyle(IStyle2 style, T0 flow)
        {
            ChartStyleConverter._applyDataPointStyleOption(style, flow._getPlotDefinition()._plotConfigOption.hoverStyle);
            ISankeyDataPoint flowOption = flow._getSankeyPlotView()._getSankeyPlotDefinition()._getSankeyPlotConfigOption().flow;
            if (flowOption != null)
            {
                ChartStyleConverter._applyDataPointStyleOption(style, flowOption.hoverStyle);
            }
        }

        protected override T0 ToPoint(IPointView2 view)
        {
            // The cast through object is required to convert to the type parameter. It can still
            // fail at run time if the view is a SankeyFlowView but not a T0. Any other view throws
            // a ChartException2 whose code comes from the table.
            if (view is SankeyFlowView)
            {
                return (T0)(object)view;
            }
            throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(6), Array.Empty<object>());
        }

        protected override IStyle2 CreateDefaultStyle()
        {
            return StyleBuilder._buildStyle(new double?(EmbeddedArrays.GetDouble(93)), ResourceStrings.LookupString("", 58218), new double?(EmbeddedArrays.GetInt(1)), ResourceStrings.LookupString("", 63315), new double?(EmbeddedArrays.GetInt(1)), ResourceStrings.LookupString("", 63315), default(bool?));
        }

        /// <summary>
        /// A null color leaves fill and stroke as they were. Otherwise both get the same color, so
        /// a flow's outline matches its body.
        /// </summary>
        protected override void FillAndStroke(IStyle2 style, IColor color, T0 flow)
        {
            if (color != null)
            {
                style.fill = color;
                style.stroke = color;
            }
        }

        protected override void ApplyBaseStyle(IStyle2 style, T0 flow)
        {
            ISankeyDataPoint flowOption = flow._getSankeyPlotView()._getSankeyPlotDefinition()._getSankeyPlotConfigOption().flow;
            SankeyColorMode mode = flowOption != null ? flowOption.colorMode : (SankeyColorMode)EmbeddedArrays.GetInt(0);
            // In the default mode, the whole flow option style and then the flow's internal style
            // are applied, fill and stroke included.
            if (mode == default(SankeyColorMode))
            {
                if (flowOption != null)
                {
                    ChartStyleConverter._applyDataPointStyleOption(style, flowOption.style);
                }
                ChartStyleConverter._applyDataPointStyleOption(style, flow._internalStyle());
                return;
            }
            // In the other modes, the node option's fill and stroke go first and the mode-specific
            // node or gradient colors override them. After that, only opacity, width and dash
            // settings are taken from the flow styles, so flow-level fill and stroke never replace
            // node-driven colors here.
            SankeyNodeOption nodeOption = flow._getSankeyPlotView()._getSankeyPlotDefinition()._getSankeyPlotConfigOption().node;
            StyleOption nodeStyle = null;
            if (nodeOption != null)
            {
                nodeStyle = nodeOption.style;
                ApplyStyleOption(style, nodeStyle);
            }
            ApplyGradientStyles(style, flow, mode, nodeStyle);
            if (flowOption != null)
            {
                ApplyMarkerStyle(style, flowOption.style);
            }
            ApplyMarkerStyle(style, flow._internalStyle());
        }

        /// <summary>
        /// Copies only non-null fill and stroke, each converted by the chart style converter. A
        /// null option changes nothing.
        /// </summary>
        protected void ApplyStyleOption(IStyle2 style, StyleOption option)
        {
            if (option == null)
            {
                return;
            }
            if (option.Fill != null)
            {
                style.fill = ChartStyleConverter._colorFromOption(option.Fill);
            }
            if (option.stroke != null)
            {
                style.stroke = ChartStyleConverter._colorFromOption(option.stroke);
            }
        }

        /// <summary>
        /// Copies only the settings the marker actually sets, so values applied earlier survive any
        /// the marker leaves unset.
        /// </summary>
        private void ApplyMarkerStyle(IStyle2 style, IMarkerStyle marker)
        {
            if (marker == null)
            {
                return;
            }
            if (marker.fillOpacity.HasValue)
            {
                style.fillOpacity = marker.fillOpacity;
            }
            if (marker.strokeOpacity.HasValue)
            {
                style.strokeOpacity = marker.strokeOpacity;
            }
            if (marker.strokeWidth.HasValue)
            {
                style.strokeWidth = marker.strokeWidth;
            }
            if (marker.strokeDasharray != null)
            {
                style.strokeDasharray = marker.strokeDasharray;
            }
        }

        /// <summary>
        /// Source and target modes copy that node's internal fill and stroke. Gradient mode builds
        /// separate fill and stroke gradients from both nodes. Any other mode leaves the style
        /// unchanged.
        /// </summary>
        protected virtual void ApplyGradientStyles(IStyle2 style, T0 flow, SankeyColorMode mode, StyleOption nodeStyle)
        {
            if ((int)mode == EmbeddedArrays.GetInt(1))
            {
                ApplyStyleOption(style, flow._getSourceNodeView()._internalStyle());
                return;
            }
            if ((int)mode == EmbeddedArrays.GetInt(2))
            {
                ApplyStyleOption(style, flow._getTargetNodeView()._internalStyle());
                return;
            }
            if ((int)mode == EmbeddedArrays.GetInt(14))
            {
                SankeyNodeView source = flow._getSourceNodeView();
                SankeyNodeView target = flow._getTargetNodeView();
                StyleOption sourceStyle = source._internalStyle();
                StyleOption targetStyle = target._internalStyle();
                IColor sourceFill = null;
                IColor targetFill = null;
                IColor sourceStroke = null;
                IColor targetStroke = null;
                if (sourceStyle != null)
                {
                    sourceFill = sourceStyle.Fill == null ? null : ChartStyleConverter._colorFromOption(sourceStyle.Fill);
                    sourceStroke = sourceStyle.stroke == null ? null : ChartStyleConverter._colorFromOption(sourceStyle.stroke);
                }
                if (targetStyle != null)
                {
                    targetFill = targetStyle.Fill == null ? null : ChartStyleConverter._colorFromOption(targetStyle.Fill);
                    targetStroke = targetStyle.stroke == null ? null : ChartStyleConverter._colorFromOption(targetStyle.stroke);
                }
                // A gradient is built only when at least one node has an explicit color for that
                // property; the missing side is filled in by ResolveColor. For example, a source
                // fill set to a solid color with no target fill and no node option fill makes the
                // target use its palette color. If that palette color is solid, the fill becomes a
                // linear gradient from the source color to it.
                if (sourceFill != null || targetFill != null)
                {
                    // The isFill flag passed for fill and for stroke comes from different table
                    // entries. It decides which node option property ResolveColor falls back to.
                    sourceFill = ResolveColor(sourceFill, nodeStyle, source._paletteColor, EmbeddedArrays.GetInt(1) != 0);
                    targetFill = ResolveColor(targetFill, nodeStyle, target._paletteColor, EmbeddedArrays.GetInt(1) != 0);
                    style.fill = _createFlowGradientColor(sourceFill, targetFill);
                }
                if (sourceStroke != null || targetStroke != null)
                {
                    sourceStroke = ResolveColor(sourceStroke, nodeStyle, source._paletteColor, EmbeddedArrays.GetInt(0) != 0);
                    targetStroke = ResolveColor(targetStroke, nodeStyle, target._paletteColor, EmbeddedArrays.GetInt(0) != 0);
                    style.stroke = _createFlowGradientColor(sourceStroke, targetStroke);
                }
            }
        }

        /// <summary>
        /// Precedence is the node's own color, then the node option's fill or stroke as chosen by
        /// isFill, then the palette color, which may itself be null.
        /// </summary>
        private IColor ResolveColor(IColor color, StyleOption nodeStyle, IColor paletteColor, bool isFill)
        {
            if (color != null)
            {
                return color;
            }
            if (nodeStyle != null)
            {
                if (isFill && nodeStyle.Fill != null)
                {
                    return ChartStyleConverter._colorFromOption(nodeStyle.Fill);
                }
                if (!isFill && nodeStyle.stroke != null)
                {
                    return ChartStyleConverter._colorFromOption(nodeStyle.stroke);
                }
            }
            return paletteColor;
        }
    }
}
