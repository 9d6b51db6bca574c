/*
 * Draws legend symbols shaped as a diamond. DiamondSymbolDefinition.createSymbol turns a bounding
 * rectangle into four corner points, a style that starts at line width 1 with the caller's style
 * applied, and an optional rotation. It wraps them in a DiamondSymbol, whose render draws the
 * polygon. DiamondSymbolDefinitionBuilder is the plugin entry that produces the definition,
 * registered under "_diamond" with a shared static instance.
 */
using GrapeCity.DataVisualization.Chart;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents a <see cref="ISymbol"/> with diamond shape.
    /// </summary>
    internal sealed class DiamondSymbol : StyledSymbol, IDiamondSymbolSet, ISymbol
    {
        public DiamondSymbol(IPolygonShape diamond, IStyle2 style, ITransformMatrix transformer, IRectangle boundingRect) : base(style, transformer, boundingRect)
        {
            this.diamond = diamond;
        }

        public IPolygonShape diamond { get; private set; }

        /// <summary>
        /// Opens a transform scope before the base class renders and the polygon is drawn, and
        /// closes it afterwards, so both draws share it. The x and y lists come from the same point
        /// sequence, so index i of each forms one vertex.
        /// </summary>
        public override void render(IChartRenderer context, IRenderContext parent)
        {
            // paint diamond
            context.beginTransform();

            base.render(context, parent);

            // draw polygon
            context.drawPolygon(this.diamond.points.Select(p => p.x).ToList(), this.diamond.points.Select(p => p.y).ToList(), null, this.matrix);

            context.restoreTransform();
        }
    }

    internal sealed class DiamondSymbolDefinition : ISymbolDefinition
    {
        public string Type { get; private set; }

        public DiamondSymbolDefinition()
        {
            this.Type = "diamond";
        }

        public ISymbol createSymbol(IRectangle boundingRect, IStyle2 style, double? angle = default, SymbolLayout? layout = default)
        {
            // The vertices are the midpoints of the rectangle's four edges, taken in turn from the
            // +y edge, then the -x, -y and +x edges. For a rectangle centred at (10,10) that is 8
            // wide and 6 high, they are (10,13), (6,10), (10,7) and (14,10).
            var points = new List<IPoint2>();
            ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(boundingRect.center.x, boundingRect.center.y + boundingRect.height * 0.5) });
            ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(boundingRect.center.x - boundingRect.width * 0.5, boundingRect.center.y) });
            ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(boundingRect.center.x, boundingRect.center.y - boundingRect.height * 0.5) });
            ArrayExtensions.Append(points, new IPoint2[] { GeometryFactory.buildPoint(boundingRect.center.x + boundingRect.width * 0.5, boundingRect.center.y) });

            var diamond = new PolygonShape3(points);

            var _style = StyleBuilder._buildStyle(lineWidth: 1);
            StyleBuilder._applyAllStyle(_style, style);

            ITransformMatrix transformer = null;
            // Without an angle the transformer stays null. An angle in degrees is turned into
            // radians, so 90 becomes PI/2, and the rotation is about the rectangle's centre.
            if (angle.HasValue)
            {
                transformer = new Matrix2D(null);
                transformer.rotate(angle.Value * MathHelper.PI / 180, boundingRect.center);
            }

            return new DiamondSymbol(diamond, _style, transformer, boundingRect);
        }
    }

    internal sealed class DiamondSymbolDefinitionBuilder : ISymbolDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        #region Fields

        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }

        #endregion

        #region Constructors 

        public DiamondSymbolDefinitionBuilder()
        {
            this.name = "_diamond";
            this.type = "extension";
            this.priority = 50;
        }

        #endregion

        #region Public Methods 

        public ISymbolDefinition buildSymbolDefinition()
        {
            return new DiamondSymbolDefinition();
        }

        public IInterfaceQueryable queryInterface(string n)
        {
            return (n == "_symbolDefinitionBuilder" || n == "_pluginInfo") ? this : null;
        }

        #endregion

        #region Public Static Fields 

        public static readonly DiamondSymbolDefinitionBuilder _diamondSymbolDefinitionBuilder = new DiamondSymbolDefinitionBuilder();

        #endregion
    }
}
