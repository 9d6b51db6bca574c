/*
 * Holds a legend symbol's shape option and size and draws the symbol as a triangle. Assigning
 * symbol stores the result of TextSymbolOptionCloner (or a new ShapeOption for null) and gives it
 * a style if it has none. The setter then recomputes the size from the option's width and height,
 * using defaults for missing, NaN or negative values. _render draws only when the shape is in the
 * accepted list. For the first matched shape it draws the triangle inside a group rotated by PI
 * about the bounds centre.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PlotSymbolView
    {
        /// <summary>
        /// Accepted shape names that _available checks against.
        /// </summary>
        private readonly List<string> shapes;
        private readonly ISize symbolSize;
        private IShapeOption symbolOption;
        /// <summary>
        /// Returns false when the current shape is not in the list, and _render then draws nothing.
        /// </summary>
        public bool _available()
        {
            return ArrayExtensions.indexOf<string>(this.shapes, this.symbolOption.shape) >= 0;
        }
        public ISize size
        {
            get
            {
                return this.symbolSize;
            }
        }
        public IShapeOption symbol
        {
            get
            {
                return this.symbolOption;
            }
            set
            {
                IShapeOption e = value != null ? TextSymbolOptionCloner._textPlotTextSymbolOptionCloneMarker._cloneOf(value) : (IShapeOption)new ShapeOption(null, null);
                this.symbolOption = e;
                // The default style is set on the stored result, not on the value passed in.
                if (this.symbolOption.style == null)
                {
                    this.symbolOption.style = new StrictCloneableOption(null, null);
                }
                // A missing width or height falls back to EmbeddedArrays.GetInt(79), and
                // NormalizeLength then swaps NaN or negative results for GetDouble(89). Example:
                // width null and height -5 give a width from index 79 and a height from index 89.
                double? width = this.symbolOption.width.HasValue ? this.symbolOption.width : new double?((double)EmbeddedArrays.GetInt(79));
                double? height = this.symbolOption.height.HasValue ? this.symbolOption.height : new double?((double)EmbeddedArrays.GetInt(79));
                // The size object is changed in place, so the ISize returned by size stays the
                // same instance across assignments.
                this.symbolSize.width = this.NormalizeLength(width);
                this.symbolSize.height = this.NormalizeLength(height);
            }
        }
        private double NormalizeLength(double? a)
        {
            // Zero is kept, and only null, NaN and negative values take the default.
            if (!NumberUtil.isNaN(a) && a.HasValue && a.Value >= 0)
            {
                return a.Value;
            }
            return EmbeddedArrays.GetDouble(89);
        }
        public PlotSymbolView(IShapeOption a = null)
        {
            this.shapes = new List<string>()
            {
                "", 
                ""
            };
            // The size must exist before symbol is assigned on the next line, because the setter
            // writes into it.
            this.symbolSize = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(89), EmbeddedArrays.GetDouble(89));
            this.symbol = a;
        }
        public void _render(IChartRenderer a, IRectangle b, IStyle2 c)
        {
            // Captures the bounds and style so that the DrawSymbol callback handed to drawGroup
            // can draw with them later.
            PlotSymbolView.RenderState d = new PlotSymbolView.RenderState();
            d.Owner = this;
            d.Bounds = b;
            d.Style = c;
            if (!this._available())
            {
                return;
            }
            if (this.symbol.shape == "")
            {
                ITransformMatrix e = new Matrix2D(null);
                // Rotating by PI about the centre turns the apex-up triangle from DrawTriangle
                // upside down.
                e.rotate(MathHelper.PI, d.Bounds.center);
                a.drawGroup(null, null, e, new ChartViewAction(d.DrawSymbol));
                return;
            }
            if (this.symbol.shape == "")
            {
                this.DrawTriangle(a, d.Bounds, d.Style);
            }
        }
        /// <summary>
        /// Places the apex at the top centre and the base corners at bottom-left and bottom-right.
        /// For bounds left 0, right 10, top 0 and bottom 8 the vertices are (5,0), (0,8) and
        /// (10,8).
        /// </summary>
        private void DrawTriangle(IChartRenderer a, IRectangle b, IStyle2 c)
        {
            List<double> d = new List<double>()
            {
                b.center.x,
                b.left,
                b.right
            };
            List<double> e = new List<double>()
            {
                b.top,
                b.bottom,
                b.bottom
            };
            a.beginTransform();
            StyleBuilder._applyStyle(a, c);
            a.drawPolygon(d, e, null, null);
            a.restoreTransform();
        }
        private sealed class RenderState
        {
            public PlotSymbolView Owner;
            public IRectangle Bounds;
            public IStyle2 Style;
            public RenderState()
            {
            }
            internal void DrawSymbol(IChartRenderer d)
            {
                this.Owner.DrawTriangle(d, this.Bounds, this.Style);
            }
        }
    }
}
