/*
 * Gives every Sankey node one shared gradient, built once in the constructor from a "color.main"
 * stop and a "color.black" stop. Each flow takes its gradient color from its source node's palette
 * color. For two color modes, a flow's style also receives its source node's internal style.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SankeyPaletteBuilder<T0> : SankeyPointStyler<T0>
        where T0 : SankeyFlowView
    {
        private readonly IColor nodeGradient;

        public SankeyPaletteBuilder(bool flag = false)
            : base(flag)
        {
            // GetNodePaletteColor returns this same instance for every node, so the gradient is
            // built only once.
            nodeGradient = CreateNodeGradient();
        }

        private IColor CreateNodeGradient()
        {
            List<IGradientStop> stops = new List<IGradientStop>() {
                new ColorStop2("color.main", EmbeddedArrays.GetDouble(0)),
                new ColorStop2("color.black", EmbeddedArrays.GetDouble(1)),
            };
            return LinearGradient._fromDegree(EmbeddedArrays.GetDouble(0), stops);
        }

        protected override IColor GetNodePaletteColor(SankeyNodeView node)
        {
            return nodeGradient;
        }

        /// <summary>
        /// Returns the source node's palette color, or null when it has none; the target node is
        /// not consulted.
        /// </summary>
        protected override IColor GetGradientColor(SankeyNodeView source, SankeyNodeView target)
        {
            IColor color = source._paletteColor;
            if (color != null)
            {
                return color;
            }
            return null;
        }

        protected override void ApplyGradientStyles(IStyle2 style, T0 view, SankeyColorMode colorMode, StyleOption option)
        {
            // Only the two modes whose integer values equal EmbeddedArrays entries 1 and 14 copy
            // the source node's style; any other mode leaves the style untouched.
            if ((int)colorMode == EmbeddedArrays.GetInt(1) ||
                (int)colorMode == EmbeddedArrays.GetInt(14))
            {
                ApplyStyleOption(style, view._getSourceNodeView()._internalStyle());
            }
        }
    }
}
