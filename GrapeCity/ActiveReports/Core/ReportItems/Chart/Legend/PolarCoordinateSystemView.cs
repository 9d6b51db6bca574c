/*
 * Builds and draws the background band of a polar plot area. CreatePlotItems adds one polygon per
 * polar vertical axis, and only when the plot-area style has a visible fill or a positive stroke
 * width. _renderCartesianSystem later reads the same plotItems list, so CreatePlotItems must run
 * first.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PolarCoordinateSystemView<TPlotArea> : CoordinateSystemView<TPlotArea> where TPlotArea : IPlotAreaView
    {
        public PolarCoordinateSystemView(TPlotArea plotArea, ICoordinateSystemDefinition definition) : base(plotArea, definition)
        {
            
        }
        protected override void CreatePlotItems()
        {
            var style = BuildPlotAreaStyle();
            // strokeWidth is nullable, so the null check comes before the size test; a transparent
            // fill with no stroke adds nothing.
            if (!ColorBuilder._isTransparent(style.fill) || (style.strokeWidth != null && style.strokeWidth > 0))
            {
                foreach (var axisView in _getVerticalAxisViews())
                {
                    // Vertical axes that are not polar are skipped.
                    if (axisView is IPolarAxisView)
                    {
                        var polarAxis = axisView as IPolarAxisView;
                        var xs = new List<double>();
                        var ys = new List<double>();
                        var centerX = polarAxis.CenterX;
                        var centerY = polarAxis.CenterY;
                        var radius = polarAxis._radius;
                        var innerRadius = polarAxis._innerRadius;
                        var angles = polarAxis.__angles(polarAxis);
                        // With two or fewer angles, no points are added and both lists stay empty.
                        if (angles.Count > 2)
                        {
                            // The outer arc is traced in angle order. Angles are radians, because
                            // Math.Sin and Math.Cos take radians. For example, angles 0, π/2 and π
                            // with radius 10 about (0,0) give (10,0), (0,10) and (-10,0).
                            for (var index = 0; index < angles.Count; index++)
                            {
                                var angle = angles[index];
                                ys.Add(Math.Sin(angle) * radius + centerY);
                                xs.Add(Math.Cos(angle) * radius + centerX);
                            }

                            // The inner arc is traced in reverse, so the outline runs out along
                            // the outer arc and back along the inner one, closing a ring segment
                            // without crossing itself. An innerRadius of 0 collapses every inner
                            // point onto the centre.
                            for (var index = angles.Count - 1; index >= 0; index--)
                            {
                                var angle = angles[index];
                                xs.Add(Math.Cos(angle) * innerRadius + centerX);
                                ys.Add(Math.Sin(angle) * innerRadius + centerY);
                            }
                        }

                        plotItems.Add(new PolygonShape(xs, ys, style, null, null));
                    }
                }
            }
        }
        public override void _renderCartesianSystem(IChartRenderer renderer, IRenderContext context)
        {
            // Nothing is drawn during the label pass.
            if (!context._renderLabel)
            {
                // Only items that implement IPolylineShape are drawn; other items in plotItems are
                // passed over.
                foreach (var item in plotItems)
                {
                    if (item is IPolylineShape)
                    {
                        item.Draw(renderer);
                    }
                }
            }
        }
    }
}
