/*
 * Draws legend symbols shaped as an ellipse. DotSymbolDefinition.createSymbol builds a full
 * ellipse filling the bounding rectangle, a style of line width 1 with the caller's style applied,
 * and an optional rotation, and DotSymbol.render draws it. DotSymbolDefinitionBuilder is the
 * plugin entry, registered as "_dot" with a shared static instance.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents a <see cref="ISymbol"/> with dot shape.
    /// </summary>
    internal sealed class DotSymbol : StyledSymbol, IDotSymbolSet, ISymbol
    {
        public DotSymbol(IEllipseShape2 dot, IStyle2 style, ITransformMatrix transformer, IRectangle boundingRect) : base(style, transformer, boundingRect)
        {
            this.dot = dot;
        }

        public IEllipseShape2 dot { get; private set; }

        /// <summary>
        /// Unlike the diamond and image symbols, the base class renders only after
        /// restoreTransform, outside the transform scope that wraps the ellipse draw.
        /// </summary>
        public override void render(IChartRenderer context, IRenderContext parent)
        {
            // paint dot
            context.beginTransform();

            // draw ellipse
            context.drawEllipse(this.dot.center.x, this.dot.center.y, this.dot.xRadius, this.dot.yRadius, null, this.matrix);
            context.restoreTransform();

            base.render(context, parent);
        }
    }

    internal sealed class DotSymbolDefinition : ISymbolDefinition
    {
        public string Type { get; private set; }

        public DotSymbolDefinition()
        {
            this.Type = "dot";
        }

        public ISymbol createSymbol(IRectangle boundingRect, IStyle2 style, double? angle = default, SymbolLayout? layout = default)
        {
            // The arc sweeps from 0 to a full turn, so it is a closed ellipse whose radii are half
            // the rectangle's width and height. A 20 by 10 rectangle gives radii 10 and 5 around
            // its centre.
            var ellipse = new ArcShape2(
                boundingRect.center, boundingRect.width / 2,
                boundingRect.height / 2, 0, 0, HashHelper.TwoPi);

            var _style = StyleBuilder._buildStyle(lineWidth: 1);
            StyleBuilder._applyAllStyle(_style, style);

            ITransformMatrix transformer = null;
            // A null transformer means no rotation. Otherwise the angle in degrees becomes
            // radians, with 180 giving PI, and the ellipse turns about the rectangle's centre.
            if (angle.HasValue)
            {
                transformer = new Matrix2D(null);
                transformer.rotate(angle.Value * MathHelper.PI / 180, boundingRect.center);
            }

            return new DotSymbol(ellipse, _style, transformer, boundingRect);
        }
    }

    internal sealed class DotSymbolDefinitionBuilder : ISymbolDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        #region Fields

        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }

        #endregion

        #region Constructors 

        public DotSymbolDefinitionBuilder()
        {
            this.name = "_dot";
            this.type = "extension";
            this.priority = 10;
        }

        #endregion

        #region Public Methods 

        public ISymbolDefinition buildSymbolDefinition()
        {
            return new DotSymbolDefinition();
        }

        public IInterfaceQueryable queryInterface(string n)
        {
            return (n == "_symbolDefinitionBuilder" || n == "_pluginInfo") ? this : null;
        }

        #endregion

        #region Public Static Fields 

        public static readonly DotSymbolDefinitionBuilder _dotSymbolDefinitionBuilder = new DotSymbolDefinitionBuilder();

        #endregion
    }
}
