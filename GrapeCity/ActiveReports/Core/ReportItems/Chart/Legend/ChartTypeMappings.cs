/*
 * Static lookup tables that translate classic chart enums into the Definition model's values. They
 * cover chart type, stock subtype, label position, marker, title position, legend position, legend
 * layout and axis label orientation. GetPlotType is the only method, and it chooses between the
 * type table and the stock-subtype table. Indexing any table with a value it does not list throws
 * KeyNotFoundException.
 */
using System;
using System.Collections.Generic;
using GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using Chart = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

    /// <summary>Convert inherited chart components</summary>
    internal static class ChartTypeMappings
    {
        /// <summary>
        /// Stock charts are resolved by subtype and all other charts by type. For example, Stock
        /// with CandlestickHLOC gives Candlestick, and Doughnut gives Pie. Stock with Normal has no
        /// key, so the lookup fails and reaches the catch.
        /// </summary>
        internal static Chart.PlotType GetPlotType(ChartType type, ChartSubtype subtype)
        {
            try
            {
                return type == ChartType.Stock ?
                    StockChartSubTypeToDVPlotChartType[subtype] :
                    ChartTypeToDVPlotChartType[type];
            }
            catch
            {
                // Any lookup failure is rethrown as a plain Exception that names the chart type,
                // and the original exception is not attached.
                throw new Exception($"Chart type '{type}' cannot be converted to DV chart");
            }
        }

        /// <summary>
        /// Doughnut collapses to Pie and XY to Scatter, so the converted plot type no longer tells
        /// those pairs apart.
        /// </summary>
        internal static Dictionary<ChartType, Chart.PlotType> ChartTypeToDVPlotChartType = new Dictionary<ChartType, Chart.PlotType>
        {
            {ChartType.Area, Chart.PlotType.Area},
            {ChartType.Bar, Chart.PlotType.Bar},
            {ChartType.Bubble, Chart.PlotType.Bubble},
            {ChartType.Column, Chart.PlotType.Column},
            {ChartType.Scatter, Chart.PlotType.Scatter},
            {ChartType.Pie, Chart.PlotType.Pie},
            {ChartType.Funnel, Chart.PlotType.Funnel},
            {ChartType.Gantt, Chart.PlotType.Gantt},
            {ChartType.Line, Chart.PlotType.Line},
            {ChartType.Doughnut, Chart.PlotType.Pie},
            {ChartType.Pyramid, Chart.PlotType.Pyramid},
            {ChartType.XY, Chart.PlotType.Scatter},
            {ChartType.Stock, Chart.PlotType.HighLowOpenClose}
        };

        /// <summary>
        /// The keys match validStockSubTypes in ChartSubtypeRules. A stock chart that passes
        /// IsSubtypeValid therefore always finds a plot type here.
        /// </summary>
        internal static Dictionary<ChartSubtype, Chart.PlotType> StockChartSubTypeToDVPlotChartType = new Dictionary<ChartSubtype, Chart.PlotType>
        {
            {ChartSubtype.CandlestickHLOC, Chart.PlotType.Candlestick},
            {ChartSubtype.HighLowOpenClose, Chart.PlotType.HighLowOpenClose},
            {ChartSubtype.HighLowClose, Chart.PlotType.HighLowClose}
        };

        /// <summary>
        /// Many-to-one mapping: bottom and side positions become Inside, and the top row becomes
        /// Outside. Only Auto and Center keep their own meaning.
        /// </summary>
        internal static Dictionary<Position, Chart.TextPosition> ClassicLabelPositionToDvLabelPosition =
            new Dictionary<Position, Chart.TextPosition>
            {
                {Position.Auto, Chart.TextPosition.Auto},
                {Position.Bottom, Chart.TextPosition.Inside},
                {Position.BottomLeft, Chart.TextPosition.Inside},
                {Position.BottomRight, Chart.TextPosition.Inside},
                {Position.Center, Chart.TextPosition.Center},
                {Position.Left, Chart.TextPosition.Inside},
                {Position.Right, Chart.TextPosition.Inside},
                {Position.Top, Chart.TextPosition.Outside},
                {Position.TopLeft, Chart.TextPosition.Outside},
                {Position.TopRight, Chart.TextPosition.Outside}
            };
        
        /// <summary>
        /// Circle and Dot both map to Dot, Square maps to Box, and Cross maps to X.
        /// </summary>
        internal static Dictionary<MarkerType, Chart.MarkerShape> MarkerTypeToDVSymbolType =
            new Dictionary<MarkerType, Chart.MarkerShape>
            {
                {MarkerType.Auto, Chart.MarkerShape.Auto},
                {MarkerType.Circle, Chart.MarkerShape.Dot},
                {MarkerType.Cross, Chart.MarkerShape.X},
                {MarkerType.Diamond, Chart.MarkerShape.Diamond},
                {MarkerType.Dot, Chart.MarkerShape.Dot},
                {MarkerType.Square, Chart.MarkerShape.Box},
                {MarkerType.Triangle, Chart.MarkerShape.Triangle}
            };

        /// <summary>
        /// Despite the field name, the values are horizontal alignments, one for each title
        /// position.
        /// </summary>
        internal static Dictionary<TitlePosition, Chart.HAlign> TitlePositionToPadding =
            new Dictionary<TitlePosition, Chart.HAlign>
            {
                {TitlePosition.Center, Chart.HAlign.Center},
                {TitlePosition.Left, Chart.HAlign.Left},
                {TitlePosition.Right, Chart.HAlign.Right}
            };

        /// <summary>
        /// Positions collapse to four sides by edge: every Bottom variant goes to Bottom and every
        /// Top variant goes to Top. Center goes to Right, together with CenterRight and
        /// ClassicRight.
        /// </summary>
        internal static Dictionary<LegendPosition, Chart.Position> LegendPositionToDvPosition =
            new Dictionary<LegendPosition, Chart.Position>
            {
                {LegendPosition.BottomCenter, Chart.Position.Bottom},
                {LegendPosition.BottomLeft, Chart.Position.Bottom},
                {LegendPosition.BottomRight, Chart.Position.Bottom},
                {LegendPosition.Center, Chart.Position.Right},
                {LegendPosition.CenterRight, Chart.Position.Right},
                {LegendPosition.ClassicRight, Chart.Position.Right},
                {LegendPosition.CenterLeft, Chart.Position.Left},
                {LegendPosition.ClassicLeft, Chart.Position.Left},
                {LegendPosition.Left, Chart.Position.Left},
                {LegendPosition.TopCenter, Chart.Position.Top},
                {LegendPosition.TopLeft, Chart.Position.Top},
                {LegendPosition.TopRight, Chart.Position.Top},
            };

        /// <summary>
        /// Table is treated like Row, so both give a horizontal legend.
        /// </summary>
        internal static Dictionary<LegendLayout, Chart.Orientation> ClassicLegendLayoutToDvOrientation =
            new Dictionary<LegendLayout, Chart.Orientation>
            {
                {LegendLayout.Column, Chart.Orientation.Vertical},
                {LegendLayout.Row, Chart.Orientation.Horizontal},
                {LegendLayout.Table, Chart.Orientation.Horizontal}
            };

        /// <summary>
        /// Values are angles in degrees. RotatedXAxis gives 45, while NotMirroredY, Auto and
        /// Horizontal all give 0.
        /// </summary>
        internal static Dictionary<AxisLabelOrientation, int> LabelTextOrientationToAngle =
            new Dictionary<AxisLabelOrientation, int>
            {
                {AxisLabelOrientation.Rotated90, 90},
                {AxisLabelOrientation.Rotated270, 270},
                {AxisLabelOrientation.RotatedXAxis, 45},
                {AxisLabelOrientation.NotMirroredY, 0},
                {AxisLabelOrientation.Auto, 0},
                {AxisLabelOrientation.Horizontal, 0}
            };
    }
}
