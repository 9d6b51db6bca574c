/*
 * Draws one data series as a single polyline through the locations of its point views. LayoutCore
 * gathers x and y coordinates from every point view that has a location, then appends a repeat of
 * one entry so the line returns to it. RenderCore draws those lists between beginTransform and
 * restoreTransform, after layering default, palette, series, option and selection styles.
 * LayoutCore must run before RenderCore, because the coordinate lists only exist after layout.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelLineRenderer<T0, T1> : ParallelSeriesBase<T0, T1, IParallelPointView>
        where T0 : PlotDefinition2
        where T1 : IParallelLineSeriesHost, IDefinitionProvider<T0>
    {
        /// <summary>
        /// These lists are rebuilt on every layout and hold matching entries, since an x and its y
        /// are always added together.
        /// </summary>
        private System.Collections.Generic.List<double> xPoints;
        private System.Collections.Generic.List<double> yPoints;

        public ParallelLineRenderer(T1 a, DataSeries2 b)
            : base(a, b)
        {
        }

        protected IStyle2 DefaultLineStyle()
        {
            return ChartDefaults._defaultLineStyle();
        }

        protected override void LayoutCore(IChartRenderer a, IRectangle b, IRenderContext c)
        {
            base.LayoutCore(a, b, c);

            // Fresh lists on each layout stop coordinates from an earlier layout from building up.
            xPoints = new System.Collections.Generic.List<double>();
            yPoints = new System.Collections.Generic.List<double>();
            IParallelPointView[] views = _getParallelPointViews();
            if (views.Length != 0)
            {
                foreach (IParallelPointView view in views)
                {
                    IPoint2 location = view._getLocation();
                    // Views with no location are skipped, so data points without a view or
                    // position leave no gap in the line.
                    if (location != null)
                    {
                        ArrayExtensions.Append(xPoints, new double[] { location.x });
                        ArrayExtensions.Append(yPoints, new double[] { location.y });
                    }
                }

                // When the guard passes, the entry at the embedded index is appended again. For
                // example, three located views give four x and four y values.
                if (xPoints.Count > EmbeddedArrays.GetInt(0))
                {
                    ArrayExtensions.Append(xPoints, new double[] { xPoints[EmbeddedArrays.GetInt(0)] });
                }

                if (yPoints.Count > EmbeddedArrays.GetInt(0))
                {
                    ArrayExtensions.Append(yPoints, new double[] { yPoints[EmbeddedArrays.GetInt(0)] });
                }
            }
        }

        protected override void RenderCore(IChartRenderer a, IRenderContext b)
        {
            a.beginTransform();
            ApplyLineOptions(a, b);
            // Both lists must pass the size guard before drawing, so a series with no located
            // points draws nothing and still restores the transform.
            if (yPoints.Count > EmbeddedArrays.GetInt(0) && xPoints.Count > EmbeddedArrays.GetInt(0))
            {
                a.drawLines(xPoints, yPoints, null, null);
            }

            a.restoreTransform();
        }

        /// <summary>
        /// The order matters because later steps overwrite earlier ones: default line style, then
        /// palette or series stroke, then style options, then selection style.
        /// </summary>
        protected void ApplyLineOptions(IStyle2 a, IRenderContext c)
        {
            ApplyDefaultStyle(a);
            ApplyPostStyle(a);
            ApplyStyleOptions(a);
            ApplySelectionStyle(a, c);
        }

        protected override IParallelPointView CreatePointView(CategoryValue a, DataPoint3 b)
        {
            // Null data points, and points whose raw value equals a null ChartValue, get no view,
            // so they never reach the coordinate lists.
            if (b != null && b._getValue().rawValue != (ChartValue)null)
            {
                return new ParallelLinePointView(this, a, b);
            }

            return null;
        }

        protected override void ApplyDefaultStyle(IStyle2 a)
        {
            StyleBuilder._applyStyle(a, DefaultLineStyle());
        }

        protected override void ApplyPostStyle(IStyle2 a)
        {
            IColor _cea;

            // The palette's default colour is set first and the series colour replaces it when
            // present. If both are null, the stroke from the default style remains.
            if ((_cea = _getDefinition()._getPaletteColorProvider()._defaultColor()) != null)
            {
                a.stroke = _cea;
            }

            if ((_cea = _getSeriesColor()) != null)
            {
                a.stroke = _cea;
            }
        }
    }
}
