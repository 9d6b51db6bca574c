/*
 * Draws a legend label as an optional scaled image with a bordered text box placed over it, all
 * rotated by a set angle. The setters only store values. _refresh then rebuilds the rotation
 * matrix and recomputes the text offset and the bounding box, so it must run before
 * GetBoundingBox, Draw or _contain, because boundingBox and transform are assigned only there.
 * Draw renders through that transform. _contain maps a point back through the inverse transform
 * and tests it against the text box.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ImageLabelShape : IJunctionHostAlt, IJunctionLayoutable, IJunctionShape, IJunctionSource, IAttachmentAxis
    {
        private double angle;
        private ITransformMatrix transform;
        private IImageInfo image;
        private IRectangle boundingBox;
        /// <summary>
        /// Fractions of the scaled image size where the center of the text box is placed.
        /// </summary>
        private List<double> shapeLocation;
        private List<double> shapeScale;
        /// <summary>
        /// Top-left corner of the text box in local coordinates, rewritten by each UpdateLayout and
        /// read by DrawContent and _contain.
        /// </summary>
        private readonly List<double> offset;
        private GCESPosition position;
        private readonly HAlign textAlign;

        public ImageLabelShape(string text, IStyle2 style, HAlign textAlign) : base(text, style)
        {
            angle = 0;
            // With the default 0.6, the text box is centered at 60% of the image's width and
            // height.
            this.shapeLocation = new List<double> { 0.6, 0.6 };
            this.position = GCESPosition.Left;
            this.offset = new List<double> { 0, 0 };
            this.shapeScale = new List<double> { 1, 1 };
            this.textAlign = textAlign;
        }

        public void _setImageShape(IImageInfo image)
        {
            this.image = image;
        }

        public void _setShapeLocation(double x, double y)
        {
            this.shapeLocation = new List<double> { x, y };
        }

        public void _setShapeScale(double x, double y)
        {
            this.shapeScale = new List<double> { x, y };
        }

        /// <summary>
        /// Acts as both getter and setter: with no argument it only returns the stored position,
        /// which the junction layouters read to flip sides.
        /// </summary>
        public GCESPosition _position(GCESPosition? value = null)
        {
            if (value != null)
            {
                this.position = value.Value;
            }
            return this.position;
        }

        public void _setAngle(double value)
        {
            this.angle = value;
        }

        /// <summary>
        /// A null layouter is ignored, so the previously set one stays in use.
        /// </summary>
        public void _setJunctionLayouter(JunctionLayouter layouter)
        {
            if (layouter != null)
            {
                base.junctionLayouter = layouter;
            }
        }

        protected override ITextMeasurer BuildTextLayout()
        {
            // The text layout is created once and cached in jmr, using Shrink overflow and the
            // constructor's textAlign; later changes to jmn do not rebuild it.
            if (this.jmr == null)
            {
                this.jmr = new TextLabel(this.jmn as string, this.jmm, TextOverflow.Shrink, HAlign.Left, VAlign.Bottom, this.textAlign as HAlign?, null as List<double>);
            }
            return this.jmr;
        }

        public override void _refresh(IChartRenderer renderer)
        {
            base._refresh(renderer);
            // The matrix is reused and reset rather than reallocated, so rotations from earlier
            // refreshes do not pile up.
            if (this.transform == null)
            {
                this.transform = new Matrix2D(null);
            }
            else
            {
                this.transform.reset();
            }

            this.transform.rotate(this.angle, null);
            this.UpdateLayout();
        }

        public override IRectangle GetBoundingBox()
        {
            return this.boundingBox.clone();
        }

        public override void Draw(IChartRenderer renderer)
        {
            // An empty jmn suppresses drawing entirely, including the image.
            if (this.jmn == "")
            {
                return;
            }

            renderer.drawGroup(null, null, this.transform, this.DrawContent);
        }

        public override bool _contain(IPoint2 point)
        {
            // The point is mapped into unrotated local space, so the test against the axis-aligned
            // text rectangle is exact. Right and bottom edges are excluded, and points over the
            // image but outside the text box do not hit.
            IPoint2 localPoint = TransformHelper._transformPoint(this.transform.invert(), point, null);
            var box = this.jmo;
            if (localPoint.x < this.offset[0] || localPoint.x >= this.offset[0] + box.width ||
                localPoint.y < this.offset[1] || localPoint.y >= this.offset[1] + box.height)
            {
                return false;
            }

            return true;
        }

        private void UpdateLayout()
        {
            // Without an image, the measured area is the text box size jmo and both offsets stay
            // 0.
            double shapeHeight = this.jmo.height;
            double width = this.jmo.width;
            double height = 0;
            this.offset[0] = 0;
            if (this.image != null)
            {
                width = HashHelper._toNonNullNumber(this.image.width, 0) * this.shapeScale[0];
                shapeHeight = HashHelper._toNonNullNumber(this.image.height, 0) * this.shapeScale[1];
                // Centers the text box at the location fraction of the scaled image. Example:
                // image 100×50, scale 1, jmo 40×20 gives offset (100·0.6−20, 50·0.6−10) = (40,
                // 20).
                this.offset[0] = this.offset[0] + width * this.shapeLocation[0] - this.jmo.width / 2;
            }

            this.offset[1] = 0;
            if (this.image != null)
            {
                height = HashHelper._toNonNullNumber(this.image.height, 0) * this.shapeScale[1];
                this.offset[1] = this.offset[1] + height * this.shapeLocation[1] - this.jmo.height / 2;
            }

            // The four corners (0,0), (w,0), (0,h) and (w,h) are rotated, and their min/max
            // extents form an axis-aligned box around the rotated image or text area. The offset
            // text box is not included.
            IPointData pathBox = TransformHelper._transformCurve(this.transform, new List<double>(){0, width,0,width },
                new List<double>(){0,0,shapeHeight,shapeHeight});

            double minX = MathHelper.min(pathBox._xs.ToArray());
            double minY = MathHelper.min(pathBox._ys.ToArray());
            double spanX = MathHelper.max(pathBox._xs.ToArray()) - minX;
            double spanY = MathHelper.max(pathBox._ys.ToArray()) - minY;
            this.boundingBox = GeometryFactory.buildRectangle(minX, minY, spanX, spanY);
        }

        private void DrawContent(IChartRenderer renderer)
        {
            // Only the image and the border rectangle are wrapped in this begin/restore pair; the
            // text shapes are drawn after it.
            renderer.beginTransform();
            double left = this.offset[0];
            double top = this.offset[1];
            if (this.image != null)
            {
                double markerImageWidth = HashHelper._toNonNullNumber(this.image.width, 0) * this.shapeScale[0];
                double markerImageHeight = HashHelper._toNonNullNumber(this.image.height, 0) * this.shapeScale[1];
                // The image is always drawn at the local origin; the text box is positioned
                // relative to it through offset.
                renderer.drawImage(this.image, 0, 0, markerImageWidth, markerImageHeight, null, null);
            }


            StyleBuilder._applyAllStyle(renderer, this.jmv());
            // A null stroke width counts as 0.
            double borderWidth = HashHelper._toNonNullNumber(renderer.strokeWidth, 0);
            // Insets the border by half the stroke width on each side, so the stroke stays inside
            // the jmo rectangle.
            var pathBox = GeometryFactory.buildRectangle(left + borderWidth / 2, top + borderWidth / 2, this.jmo.width - borderWidth, this.jmo.height - borderWidth);
            renderer.drawRect(pathBox.left, pathBox.top, pathBox.width, pathBox.height, null, null);
            renderer.restoreTransform();

            // The text area starts inside the full border width and uses jmp's size.
            var infoBox = GeometryFactory.buildRectangle(left + borderWidth, top + borderWidth, this.jmp.width, this.jmp.height);
            var shapes = this.BuildTextLayout()._buildGraphicsShapes(infoBox);
            foreach (var shape in shapes)
            {
                shape.Draw(renderer);
            }
        }
    }
}
