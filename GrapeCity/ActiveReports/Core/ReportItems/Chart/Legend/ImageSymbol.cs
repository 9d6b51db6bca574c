/*
 * Draws legend symbols from an image. ImageSymbolDefinition holds the image info, and createSymbol
 * checks the image's size and fits the bounding rectangle to its aspect ratio unless a non-default
 * layout is given. It then adds an optional rotation and returns an ImageSymbol, whose render
 * draws the image into its clip rectangle.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents a <see cref="ISymbol"/> with image shape.
    /// </summary>
    internal sealed class ImageSymbol : StyledSymbol, IImageSymbolSet, ISymbol
    {
        public ImageSymbol(IImageInfo image, IStyle2 style, ITransformMatrix transformer, IRectangle boundingRect) : base(style, transformer, boundingRect)
        {
            this.image = image;
        }

        public IImageInfo image { get; private set; }

        public override void render(IChartRenderer context, IRenderContext parent)
        {
            // A null image makes render draw nothing, not even the base class output.
            if (this.image != null)
            {
                // paint image
                context.beginTransform();

                var m = this.matrix;
                IRectangle r = this.clipShape;

                context.drawImage(this.image, r.left, r.top, r.width, r.height, null, m);

                base.render(context, parent);

                context.restoreTransform();
            }
        }
    }

    internal sealed class ImageSymbolDefinition : ISymbolDefinition
    {
        private readonly IImageInfo _imageOption;

        public ImageSymbolDefinition(string type, IImageInfo imageOption)
        {
            this.Type = type;
            this._imageOption = imageOption;
        }

        public string Type { get; private set; }

        /// <summary>
        /// Keeps the image's width-to-height ratio by first trying the full height, shrinking to
        /// the full width if that is too wide, then centring the result. A 30 by 20 box at (0,0)
        /// with a 100 by 50 image first gets width 40, which is cut to 30 with height 15 and placed
        /// at y 2.5.
        /// </summary>
        IRectangle fixBoundingRect(IRectangle boundingRect, IRectangle imageRect)
        {
            var scaleRatio = (imageRect.width / imageRect.height);

            double x = boundingRect.left;
            double y = boundingRect.top;
            double width = boundingRect.height * scaleRatio;
            double height = boundingRect.height;

            if (!(width <= boundingRect.width))
            {
                width = boundingRect.width;
                height = width / scaleRatio;
            }

            var diff = boundingRect.width - width;
            if (diff > 0)
            {
                x += diff / 2;
            }

            diff = boundingRect.height - height;
            if (diff > 0)
            {
                y += diff / 2;
            }

            return GeometryFactory.buildRectangle(x, y, width, height);
        }

        public ISymbol createSymbol(IRectangle boundingRect, IStyle2 style, double? angle = default, SymbolLayout? layout = default)
        {
            var _style = StyleBuilder._buildStyle(lineWidth: 1);
            StyleBuilder._applyAllStyle(_style, style);

            // A width or height that is not above zero returns null instead of a symbol. This also
            // keeps the ratio in fixBoundingRect from dividing by zero.
            var width = HashHelper._toNonNullNumber(this._imageOption.width, 0);
            if (width <= 0)
            {
                return null;
            }

            var height = HashHelper._toNonNullNumber(this._imageOption.height, 0);
            if (height <= 0)
            {
                return null;
            }

            // boundingRect's the original boundingRect calculated by the library.
            // imageRect carries the aspect ratio of the image
            IRectangle imageRect = GeometryFactory.buildRectangle(0, 0, width, height);

            // Fitting happens only when no layout, or the default SymbolLayout value, is passed.
            // Any other layout keeps the rectangle as given.
            if (!layout.HasValue || layout == default(SymbolLayout))
            {
                boundingRect = this.fixBoundingRect(boundingRect, imageRect);
            }

            ITransformMatrix transformer = null;
            if (angle.HasValue)
            {
                transformer = new Matrix2D(null);
                transformer.rotate(angle.Value * MathHelper.PI / 180, boundingRect.center);
            }

            return new ImageSymbol(this._imageOption, _style, transformer, boundingRect);
        }
    }
}
