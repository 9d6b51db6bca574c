/*
 * Produces the text style for reference line labels so that label text takes its colour from the
 * line it annotates. queryInterface returns the plugin under either the label key or the line
 * text-style key. _buildReferenceLineLabelTextStylePolicy returns the plugin itself as the
 * builder. _getTextStyle starts from a style with no values set and derives textFill from the
 * annotation's stroke. It then applies the caller's TextStyleOption on top of that style.
 */
using System;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.O;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.TypeScript.CollectionUtilities;
using GrapeCity.DataVisualization.Chart.Styles;
using GrapeCity.DataVisualization.Chart.Styles.Underline;
using GrapeCity.DataVisualization.Chart.CartesianCharts.Cartesian;
using GrapeCity.DataVisualization.Chart.CartesianCharts.Common.Models;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Charting;
using GrapeCity.DataVisualization.Infrastructure;
using GrapeCity.DataVisualization.TypeScript;
using GrapeCity.DataVisualization.Chart.Components;
using GrapeCity.DataVisualization.Chart.Core.Models.Data.DataTable;
using GrapeCity.DataVisualization.Chart.Core.Models.Data.Encoding.Channel;
using GrapeCity.DataVisualization.Chart.Core.Models.Layer;
using GrapeCity.DataVisualization.Chart.Core.Models.Layout;
using GrapeCity.DataVisualization.Chart.Core.Models.PlotArea;
using GrapeCity.DataVisualization.Chart.Core.Models.PlotArea.PointViews;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using static __;

    internal class TextStylePlugin : ITextStylePolicyBuilder, IReferenceLineLabelPolicy, IInterfaceQueryable, IPluginInfo
    {
        
        public TextStylePlugin()
        {
            this.name = "default";
            this.type = "referenceLineLabelTextStylePolicyPlugin";
            this.priority = 1d;
        }
        
        public IStyle2 _getTextStyle(TextStyleOption option, CartesianReferenceLineOverlayHost annotation)
        {
            // The line's stroke, not a fill, supplies the text colour.
            IColor fill = annotation._getStyle().stroke;
            System.Nullable<double> fontSize = default(System.Nullable<double>);
            var style = StyleBuilder._buildStyle(fontSize, null, default(System.Nullable<double>), null, default(System.Nullable<double>), null, default(System.Nullable<bool>));
            // A solid ChartColor is used directly.
            if (fill.IsNotNull() && fill.Is<ChartColor>())
            {
                style.textFill = fill.As<ChartColor>().color;
            }
            else
            {
                // For a linear or radial gradient, the first colour stop is used; for example, a
                // linear gradient from red to blue gives red text. A gradient with no stops leaves
                // textFill unset.
                if (fill.Is<LinearGradient>())
                {
                    if (fill.As<LinearGradient>().colorStops.Count > 0)
                    {
                        style.textFill = fill.As<LinearGradient>().colorStops[0].color;
                    }
                }
                else
                {
                    if (fill.Is<RadialGradient>())
                    {
                        if (fill.As<RadialGradient>().colorStops.Count > 0)
                        {
                            style.textFill = fill.As<RadialGradient>().colorStops[0].color;
                        }
                    }
                }
            }
            // Runs after the derived colour is set, so the option is applied on top of it.
            ChartStyleConverter._applyTextStyleOption(style, option);
            return style;
        }
        
        /// <summary>
        /// The plugin keeps no per-call state, so the same instance serves as its own policy
        /// builder.
        /// </summary>
        public ITextStylePolicyBuilder _buildReferenceLineLabelTextStylePolicy()
        {
            return this;
        }
        
        public string name { get; private set; }
        
        public string type { get; private set; }
        
        public double priority { get; private set; }
        
        /// <summary>
        /// Accepts two keys, so one instance serves as both the reference line label and the
        /// reference line text style policy.
        /// </summary>
        public IInterfaceQueryable queryInterface(string type)
        {
            if (type == "referenceLineLabelTextStylePolicyPlugin" || type == "referenceLineTextStylePolicyPlugin" || type == "all")
                return this;
            return null;
        }
        
        /// <summary>
        /// Shared instance with the fixed identity set in the constructor.
        /// </summary>
        public static readonly TextStylePlugin defaultPlugin = new TextStylePlugin();
    }
}
