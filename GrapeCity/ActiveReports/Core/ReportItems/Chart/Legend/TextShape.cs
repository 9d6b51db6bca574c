/*
 * Single-line text placed in a layout box given as left, top, width and height. It draws with the
 * full text style, and the anchor point depends on the renderer's writing mode. Hit tests and the
 * bounding box use the layout box, not measured glyphs.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TextShape : ShapeBase2, ITextShape, IGraphicsShape, IHitTestable3
    {
        private string text;
        private double left;
        private double top;
        private double width;
        private double height;

        /// <summary>
        /// The box is taken as given and is not measured from the text.
        /// </summary>
        public TextShape(string a, double b, double c, double d, double e, IStyle2 f, IShapeRegion g = null, ITransformMatrix h = null) : base(f, g, h)
        {
            this.text = a;
            this.left = b;
            this.top = c;
            this.width = d;
            this.height = e;
        }

        public string _getText()
        {
            return this.text;
        }

        public double _getLeft()
        {
            return this.left;
        }

        public double _getRight()
        {
            return this.left + this.width;
        }

        public double _getTop()
        {
            return this.top;
        }

        public double _getBottom()
        {
            return this.top + this.height;
        }

        public double _getWidth()
        {
            return this.width;
        }

        public double _getHeight()
        {
            return this.height;
        }

        public override void Draw(IChartRenderer a)
        {
            a.beginTransform();
            // The all-style variants are used here, while the other shapes use _applyStyle, and
            // each apply is matched by the corresponding clear before the transform is restored.
            StyleBuilder._applyAllStyle(a, this._getStyle());
            if (a.textWritingMode == GrapeCity.DataVisualization.Chart.TextWritingMode.Vertical)
            {
                // In vertical mode the string is anchored at the box's top-left corner.
                a.drawSingleLineString(this.text, this.left, this.top, this._getClipping(), this._getTransform());
            }
            else
            {
                // In horizontal mode it is anchored at the box's bottom edge. For top 10 and
                // height 12 that gives y = 22.
                a.drawSingleLineString(this.text, this.left, this._getBottom(), this._getClipping(), this._getTransform());
            }
            StyleBuilder._clearAllStyle(a);
            a.restoreTransform();
        }

        protected override bool ContainsPoint(IPoint2 a)
        {
            // A hit anywhere in the layout box counts, even where no glyphs are drawn.
            return GeometryHelper3._pointInRectangle(this.left, this.top, this.width, this.height, a.x, a.y);
        }

        public override IRectangle _getBoundingBox()
        {
            var a = this._getTransform();
            // There is no stroke padding here, unlike RectangleShape.
            var b = GeometryFactory.buildRectangle(this.left, this.top, this.width, this.height);
            if (a != null)
            {
                var c = b.left;
                var d = b.right;
                var e = b.top;
                var f = b.bottom;
                // The transformed corners are re-boxed so that rotated text still gets an
                // enclosing axis-aligned box.
                return GeometryUtil._getBoundingBoxFromPoints(TransformHelper._transformPoints(a, new List<IPoint2>()
                {
                    GeometryFactory.buildPoint(c, e),GeometryFactory.buildPoint(d, e),GeometryFactory.buildPoint(d, f),GeometryFactory.buildPoint(c, f)
                }
                ));
            }
            return b;
        }
    }
}
