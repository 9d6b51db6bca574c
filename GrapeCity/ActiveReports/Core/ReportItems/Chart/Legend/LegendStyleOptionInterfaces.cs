/*
 * Declares a few more legend-side contracts: placement settings, a legend style that adds an icon
 * colour to StyleOption, icon-size and lightness options, and a linear gradient colour.
 * IPositionedItem is the only interface here that does not extend IChartOption, so it has no
 * option().
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Every member except groupPadding is nullable, so each placement setting can be left unset.
    /// </summary>
    internal interface IPositionedItem
    {
        PaddingOption groupPadding { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.LegendPosition> position { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.HAlign> groupHAlign { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Options.VAlign> groupVAlign { get; set; }
        System.Nullable<double> left { get; set; }
        System.Nullable<double> top { get; set; }
        System.Nullable<GrapeCity.DataVisualization.Chart.Orientation> groupOrientation { get; set; }
    }

    internal interface LegendStyleOption : StyleOption, IChartOption
    {
        IColorOption iconColor { get; set; }
    }

    internal interface IIconSizeOption : IChartOption
    {
        System.Nullable<double> width { get; set; }
        System.Nullable<double> height { get; set; }
    }

    internal interface LightnessEncoding : IFieldRef, IChartOption
    {
        System.Nullable<GrapeCity.DataVisualization.Options.Aggregate> aggregate { get; set; }
    }

    internal interface LightnessOption : IChartOption
    {
        System.Nullable<double> minLightness { get; set; }
        System.Nullable<double> maxLightness { get; set; }
    }

    /// <summary>
    /// Shares its colorStops element type with RadialGradientOption. Only the nullable angle is
    /// specific to this type.
    /// </summary>
    internal interface LinearGradientOption : IColorOption, IChartOption
    {
        System.Nullable<double> angle { get; set; }
        List<IGradientStop2> colorStops { get; set; }
    }

}
