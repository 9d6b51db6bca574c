/*
 * Provides a legend symbol made of two crossing lines, together with builders that expose symbol
 * definitions as plugins. XSymbolDefinitionBuilder produces an XSymbolDefinition. Its createSymbol
 * builds two two-point diagonals about the centre of the bounds, a style merged from a base stroke
 * width and the caller's style, and an optional rotation matrix, then wraps them in an XSymbol.
 * XSymbol draws its base styled symbol and then each line inside one transform scope.
 * TriangleSymbolDefinitionBuilder follows the same plugin pattern for a triangle definition, and
 * each builder has one static shared instance.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TriangleSymbolDefinitionBuilder : ISymbolDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>
        /// The name and type come from resources and the priority from an embedded table; none can
        /// change after construction.
        /// </summary>
        public TriangleSymbolDefinitionBuilder()
        {
            name = ResourceStrings.LookupString("HVVCAA==", 63103);
            type = ResourceStrings.LookupString("XlthSgVS", 58572);
            priority = EmbeddedArrays.GetDouble(26);
        }

        public ISymbolDefinition buildSymbolDefinition()
        {
            return new TriangleSymbolDefinition();
        }

        public string name { get; private set; }

        public string type { get; private set; }

        public double priority { get; private set; }

        /// <summary>
        /// The builder answers with itself only for two interface names held in resources, using
        /// plain string equality.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("Uk9bEQ==", 58824) || interfaceName == ResourceStrings.LookupString("XVFFWQ==", 57661))
            {
                return this;
            }
            return null;
        }

        /// <summary>
        /// The shared instance is created when the type is first initialized.
        /// </summary>
        public static readonly TriangleSymbolDefinitionBuilder _triangleSymbolDefinitionBuilder = new TriangleSymbolDefinitionBuilder();
    }

    internal class XSymbol : StyledSymbol, IXSymbolSet, ISymbol
    {
        private IPolylineShape2 firstLine;
        private IPolylineShape2 secondLine;
        public IPolylineShape2 xLine1
        {
            get
            {
                return firstLine;
            }

            private set
            {
                firstLine = value;
            }
        }

        public IPolylineShape2 xLine2
        {
            get
            {
                return secondLine;
            }

            private set
            {
                secondLine = value;
            }
        }

        /// <summary>
        /// The lines are kept as given, and rendering reads their points each time it draws.
        /// </summary>
        public XSymbol(IPolylineShape2 line1, IPolylineShape2 line2, IStyle2 style, ITransformMatrix transform, IRectangle bounds) : base(style, transform, bounds)
        {
            xLine1 = line1;
            xLine2 = line2;
        }

        public override void render(IChartRenderer renderer, IRenderContext context)
        {
            IPoint2 start;
            IPoint2 end;
            // The transform scope opens before the base render, so the base symbol and both lines
            // draw under the same transform state.
            renderer.beginTransform();
            base.render(renderer, context);
            // A line with fewer points than the required count is skipped without error, so either
            // line can be left out of the drawing.
            if (xLine1.points.Count >= EmbeddedArrays.GetInt(2))
            {
                start = ArrayExtensions.Get<IPoint2>(xLine1.points, EmbeddedArrays.GetInt(0));
                end = ArrayExtensions.Get<IPoint2>(xLine1.points, EmbeddedArrays.GetInt(1));
                // No line style is passed; the line is drawn with the symbol's inherited matrix,
                // which is null when no rotation was given.
                renderer.drawLine(start.x, start.y, end.x, end.y, null, matrix);
            }
            if (xLine2.points.Count >= EmbeddedArrays.GetInt(2))
            {
                IPoint2 secondStart = ArrayExtensions.Get<IPoint2>(xLine2.points, EmbeddedArrays.GetInt(0));
                IPoint2 secondEnd = ArrayExtensions.Get<IPoint2>(xLine2.points, EmbeddedArrays.GetInt(1));
                renderer.drawLine(secondStart.x, secondStart.y, secondEnd.x, secondEnd.y, null, matrix);
            }
            // Closes the scope opened by beginTransform, so later drawing does not inherit this
            // symbol's transform.
            renderer.restoreTransform();
        }
    }

    internal class XSymbolDefinition : ISymbolDefinition
    {
        private string typeName;
        public string Type
        {
            get
            {
                return typeName;
            }

            private set
            {
                typeName = value;
            }
        }

        public XSymbolDefinition()
        {
            // The type string comes from resources.
            Type = ResourceStrings.LookupString("XlthSgVS", 59193);
        }

        public ISymbol createSymbol(IRectangle bounds, IStyle2 style, Nullable<double> rotation = default(Nullable<double>), SymbolLayout? layout = default(SymbolLayout?))
        {
            // The base style sets only a stroke width; both lines then take their width from the
            // merged style, not from the caller's style directly.
            IStyle2 symbolStyle = StyleBuilder._buildStyle(default(Nullable<double>), null, default(Nullable<double>), null, new Nullable<double>(EmbeddedArrays.GetInt(2)), null, default(Nullable<bool>));
            StyleBuilder._applyAllStyle(symbolStyle, style);

            List<IPoint2> firstPoints = new List<IPoint2>();
            // Both diagonals use the same scale factor from the embedded table. Example with a
            // factor k: for centre (10,10), width 20 and height 10, the first line runs from
            // (10-20k, 10-10k) to (10+20k, 10+10k).
            ArrayExtensions.Append<IPoint2>(firstPoints, new IPoint2[] { GeometryFactory.buildPoint(bounds.center.x - bounds.width * EmbeddedArrays.GetDouble(27), bounds.center.y - bounds.height * EmbeddedArrays.GetDouble(27)) });
            ArrayExtensions.Append<IPoint2>(firstPoints, new IPoint2[] { GeometryFactory.buildPoint(bounds.center.x + bounds.width * EmbeddedArrays.GetDouble(27), bounds.center.y + bounds.height * EmbeddedArrays.GetDouble(27)) });
            PolylineShape firstLine = new PolylineShape(firstPoints, symbolStyle.strokeWidth);

            List<IPoint2> secondPoints = new List<IPoint2>();
            // The second line swaps the sign of the y offsets, so its ends mirror the first line's
            // ends and the two lines cross at the centre of the bounds.
            ArrayExtensions.Append<IPoint2>(secondPoints, new IPoint2[] { GeometryFactory.buildPoint(bounds.center.x - bounds.width * EmbeddedArrays.GetDouble(27), bounds.center.y + bounds.height * EmbeddedArrays.GetDouble(27)) });
            ArrayExtensions.Append<IPoint2>(secondPoints, new IPoint2[] { GeometryFactory.buildPoint(bounds.center.x + bounds.width * EmbeddedArrays.GetDouble(27), bounds.center.y - bounds.height * EmbeddedArrays.GetDouble(27)) });
            PolylineShape secondLine = new PolylineShape(secondPoints, symbolStyle.strokeWidth);

            ITransformMatrix transform = null;
            // The rotation is scaled by PI over an embedded constant and applied about the bounds
            // centre. Without a rotation, the transform stays null.
            if (rotation.HasValue)
            {
                transform = new Matrix2D(null);
                transform.rotate(rotation.Value * MathHelper.PI / EmbeddedArrays.GetDouble(19), bounds.center);
            }

            return new XSymbol(firstLine, secondLine, symbolStyle, transform, bounds);
        }
    }

    internal class XSymbolDefinitionBuilder : ISymbolDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>
        /// Same pattern as the triangle builder: the name and type come from resources and the
        /// priority from an embedded table.
        /// </summary>
        public XSymbolDefinitionBuilder()
        {
            name = ResourceStrings.LookupString("HVVCBA==", 59732);
            type = ResourceStrings.LookupString("XlFdVAZF", 60352);
            priority = EmbeddedArrays.GetDouble(24);
        }

        public ISymbolDefinition buildSymbolDefinition()
        {
            return new XSymbolDefinition();
        }

        public string name { get; private set; }

        public string type { get; private set; }

        public double priority { get; private set; }

        /// <summary>
        /// Answers with itself only for two interface names from resources; any other name gets
        /// null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("Uk9bEQ==", 62846) || interfaceName == ResourceStrings.LookupString("XVFFWQ==", 63051))
            {
                return this;
            }
            return null;
        }

        /// <summary>
        /// The shared instance is created when the type is first initialized.
        /// </summary>
        public static readonly XSymbolDefinitionBuilder _xSymbolDefinitionBuilder = new XSymbolDefinitionBuilder();
    }
}
