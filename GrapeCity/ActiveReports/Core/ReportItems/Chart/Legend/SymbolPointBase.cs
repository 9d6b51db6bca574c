/*
 * Base for symbol points on parallel-axis plots: a subclass supplies the location through
 * ComputeLocation, and this class turns it into a square symbol rectangle that it draws, hit-tests
 * and styles. ResetLayoutData must run before drawing or hit-testing, since it recomputes the
 * location, resolves the symbol definition and sets the rectangle; until then those are null and
 * the methods return nothing or fall back. Location and base style are cached lazily, and
 * per-state style options are read from their symbolStyle part.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Annotations;
using GrapeCity.DataVisualization.Chart.Bar;
using GrapeCity.DataVisualization.Chart.Bubble;
using GrapeCity.DataVisualization.Chart.CartesianChart.Plot;
using GrapeCity.DataVisualization.Chart.CartesianChart.View;
using GrapeCity.DataVisualization.Chart.Computation;
using GrapeCity.DataVisualization.Chart.DataLabels;
using GrapeCity.DataVisualization.Chart.Extensions;
using GrapeCity.DataVisualization.Chart.Legends;
using GrapeCity.DataVisualization.Chart.Line;
using GrapeCity.DataVisualization.Chart.NotNull;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Chart.Palettes;
using GrapeCity.DataVisualization.Chart.Scatter;
using GrapeCity.DataVisualization.Chart.Style;
using GrapeCity.DataVisualization.Chart.ToolTips;
using GrapeCity.DataVisualization.Chart.Utilities;
using PaletteOption = GrapeCity.DataVisualization.Chart.Options.PaletteOption;
using Point = GrapeCity.DataVisualization.Chart.Style.Point;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class SymbolPointBase<TSeries, TDataPoint> : ParallelDataPoint<TSeries, TDataPoint, IPointStyleBuilder>,
        BoundedPlotView, IParallelPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, IPointDataSource, IPointCoordinates, IBoundingRectangleProvider, IShapeView, DefaultShapeSource, IRectShape, IShapeDrawer, IStyleProvider, IAnnotationSource where TSeries : ParallelSeriesView where TDataPoint : DataPoint3
    {

        private IStyle2 _style;
        /// <summary>
        /// Cached result of ComputeLocation; only a non-null result is kept, and ResetLayoutData
        /// clears it so each layout pass recomputes.
        /// </summary>
        private IPoint2 _location;
        /// <summary>
        /// Symbol square around the location, written by ResetLayoutData or _setRect; null until
        /// then, which makes drawing skip and _contains return false.
        /// </summary>
        private IRectangle _rect;
        private ISymbolDefinition _symbolDefinition;
        /// <summary>
        /// Returns the point's plot location, or null when it cannot be placed, which hides the
        /// point.
        /// </summary>
        protected abstract IPoint2 ComputeLocation();
        public SymbolPointBase(TSeries series, CategoryValue category, TDataPoint dataPoint)
            : base(series, category, dataPoint)
        {
            _style = null;
            _location = null;
        }

        protected override IPointStyleBuilder CreateColorBuilder()
        {
            return new SymbolPointCaster<SymbolPointBase<TSeries, TDataPoint>>();
        }

        public IShapeDrawer _getGraphicsShape()
        {
            return this;
        }

        public string _getDefaultShape()
        {
            return "";
        }

        public IRectangle _getRect()
        {
            return _rect;
        }

        public void _setRect(IRectangle rect)
        {
            _rect = rect;
        }

        public ISymbolDefinition _getSymbolDef()
        {
            return _symbolDefinition;
        }

        /// <summary>
        /// Calculates the style for the render context, then lays the external style over it; this
        /// method keeps no cache of its own, so each call builds the style again.
        /// </summary>
        public IStyle2 _getStyle(IRenderContext context)
        {
            var style = _calculateStyle(context);
            ApplyExternalStyle(style);
            return style;
        }

        /// <summary>
        /// Draws nothing until layout has set both the rectangle and the symbol definition, and
        /// nothing if the definition yields no symbol.
        /// </summary>
        public void _drawShape(IChartRenderer renderer, IRenderContext context)
        {
            if (_getRect() == null || _getSymbolDef() == null)
            {
                return;
            }

            var symbol = _getSymbolDef().createSymbol(_getRect(), _getStyle(context), null, null);
            if (symbol != null)
            {
                // The symbol renders inside a saved transform, and the renderer style is cleared
                // before restoring so neither carries into later drawing.
                renderer.beginTransform();
                symbol.render(renderer, context);
                StyleBuilder._clearStyle(renderer);
                renderer.restoreTransform();
            }
        }

        /// <summary>
        /// RenderPoint draws only when the plot config's symbols option resolves to true, with
        /// false given as the fallback.
        /// </summary>
        protected bool IsSymbolsEnabled()
        {
            return HashHelper._toNonNullBoolean(_getPlotDefinition()._plotConfigOption.symbols, false);
        }
        /// <summary>
        /// Picks the symbol definition from the plot's provider list through the default policy,
        /// passing the style shape, legend shape and default shape as candidates.
        /// </summary>
        private ISymbolDefinition ResolveSymbolDefinition()
        {
            var plotDefinition = _getParallelSeriesView()._getParallelPlotView()._getPlotDefinition() as PlotDefinition2;
            ChartValue aggregateValue = null;
            // Only a shape encoding bound to an aggregate field yields a value, computed from this
            // point for that field and aggregate; otherwise null goes to the policy.
            if (plotDefinition._getEncodingsDefinition()._getShapeEncodingDefinition() is IAggregateFieldLegendEncoding field)
            {
                aggregateValue =
                    _getAggregateValue(
                        field._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(),
                        field._getAggregateFieldLegendEncodingDefinition()._aggregate);
            }

            string styleSymbolShape = _getStyleSymbolShape();
            string legendShape = _getLegendShape();
            string defaultShape = _getDefaultShape();
            return SymbolDefinitionGetPolicy.defaultSymbolDefinitionGetPolicy().getSymbolDefinition(
                plotDefinition._getSymbolDefinitionProviderList(), aggregateValue, styleSymbolShape, legendShape,
                defaultShape);
        }

        protected override List<IPoint2> CreateAdornerLocations()
        {
            List<IPoint2> list = new List<IPoint2>();
            var boundingRectangle = _getBoundingRectangle();
            // A zero or negative width or height is raised to 2 before the corners are read, so a
            // flat symbol still gets a box for its four corner adorners.
            if (boundingRectangle.width <= 0)
            {
                boundingRectangle.width = 2;
            }

            if (boundingRectangle.height <= 0)
            {
                boundingRectangle.height = 2;
            }

            ArrayExtensions.Append(list, GeometryFactory.buildPoint(boundingRectangle.left, boundingRectangle.top));
            ArrayExtensions.Append(list, GeometryFactory.buildPoint(boundingRectangle.left, boundingRectangle.bottom));
            ArrayExtensions.Append(list, GeometryFactory.buildPoint(boundingRectangle.right, boundingRectangle.top));
            ArrayExtensions.Append(list, GeometryFactory.buildPoint(boundingRectangle.right, boundingRectangle.bottom));
            return list;
        }

        protected override void ResetLayoutData(IChartRenderer renderer, IRenderContext context)
        {
            base.ResetLayoutData(renderer, context);
            ResetAdornerLocations();
            // Clearing the cache forces ComputeLocation to run again for this layout pass.
            _location = null;
            var location = _getLocation();
            // A missing location or one with a NaN coordinate hides the point and leaves the
            // rectangle and symbol definition from before untouched.
            if (location == null || double.IsNaN(location.x) || double.IsNaN(location.y))
            {
                _visible = false;
                return;
            }

            var legendSize = _getLegendSize();
            var styleSymbolSize = _getStyleSymbolSize();
            // Symbol side length is the style size, scaled by the legend size when one exists:
            // style size 10 and legend size 1.5 give 15.
            double num = legendSize == null
                ? styleSymbolSize
                : styleSymbolSize * legendSize.Value;
            _symbolDefinition = ResolveSymbolDefinition();
            _visible = true;
            // The square is centred on the location: at (100, 50) with side 15 its top-left corner
            // is (92.5, 42.5).
            _rect = GeometryFactory.buildRectangle(location.x - num / 2.0, location.y - num / 2.0, num, num);
        }

        /// <summary>
        /// A null location is not cached, so ComputeLocation is called again on every request until
        /// it returns a point.
        /// </summary>
        public override IPoint2 _getLocation()
        {
            if (_location != null)
            {
                return _location;
            }

            IPoint2 obj = ComputeLocation();
            _location = obj;
            return obj;
        }

        protected override void RenderPoint(IChartRenderer renderer, IRenderContext context)
        {
            if (IsSymbolsEnabled())
            {
                _getGraphicsShape()._drawShape(renderer, context);
            }
        }
        /// <summary>
        /// Only a matching z-level is tested; inside the symbol, a hit in the nested layout view
        /// wins, otherwise a result for this point is made and kept only if the predicate, when
        /// given, accepts it.
        /// </summary>
        public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> predicate)
        {
            if (_zLevel != zLevel)
            {
                return null;
            }

            if (_contains(point.x, point.y))
            {
                var layoutView = _pointLayoutListView();
                var result = layoutView?._hitTest(point, zLevel, predicate);
                if (result != null)
                {
                    return result;
                }

                result = CreatePointView(point, null);
                if (predicate != null && !predicate.predicate(result))
                {
                    return null;
                }

                return result;
            }

            return null;
        }

        public IRectangle _getBoundingRectangle()
        {
            if (_getRect() == null)
            {
                return null;
            }

            return _getRect().clone();
        }

        /// <summary>
        /// Without a rectangle the shape is a zero-sized rectangle at the origin; otherwise an
        /// unrotated rectangle of the symbol's size around its centre.
        /// </summary>
        public override IShape _shape()
        {
            var rect = _getRect();
            if (rect == null)
            {
                return new RotatedRectangle(0, 0, 0, 0, 0);
            }

            var center = rect.center;
            return new RotatedRectangle(center.x, center.y, rect.width, rect.height, 0);
        }

        /// <summary>
        /// Built on first call from an empty style with the data point style applied, then cached;
        /// ApplyDataPointStyle is the override point.
        /// </summary>
        public IStyle2 _getStyle1()
        {
            if (_style != null)
            {
                return _style;
            }

            IStyle2 style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
            ApplyDataPointStyle(style);
            _style = style;
            return style;
        }

        protected virtual void ApplyDataPointStyle(IStyle2 style)
        {
            ChartStyleConverter._applyDataPointStyleOption(style, _internalStyle());
        }

        /// <summary>
        /// Both coordinates come from _getLocation and are null when the point has no location.
        /// </summary>
        public double? _getX()
        {
            var location = _getLocation();
            if (location == null)
            {
                return null;
            }

            return location.x;
        }

        public double? _getY()
        {
            var location = _getLocation();
            if (location == null)
            {
                return null;
            }

            return location.y;
        }

        /// <summary>
        /// Before layout nothing is inside; with a symbol definition the test uses the actual
        /// symbol outline, styled with a fresh RenderState, and falls back to the plain rectangle
        /// when no symbol is produced.
        /// </summary>
        public override bool _contains(double x, double y)
        {
            var point = GeometryFactory.buildPoint(x, y);
            var rect = _getRect();
            if (rect == null)
            {
                return false;
            }

            if (_getSymbolDef() != null)
            {
                ISymbol symbol = _getSymbolDef().createSymbol(rect, _getStyle(new RenderState()), null, null);
                if (symbol != null)
                {
                    return symbol.contains(point);
                }
            }
            return rect.contains(point);
        }

        /// <summary>
        /// Each of these getters returns the symbolStyle part of a state's style option, or null
        /// when that option is absent; hover options come from the plot view.
        /// </summary>
        public StyleOption _getSymbolStyleOption()
        {
            var style = _getDataPointStyleOption();
            if (style == null)
            {
                return null;
            }

            return style.symbolStyle;
        }

        public StyleOption _getSelectedSymbolStyleOption()
        {
            var style = _getSelectedStyleOption();
            if (style == null)
            {
                return null;
            }

            return style.symbolStyle;
        }

        public StyleOption _getUnselectedSymbolStyleOption()
        {
            var style = _getUnselectedStyleOption();
            if (style == null)
            {
                return null;
            }

            return style.symbolStyle;
        }

        public StyleOption _getHoverSymbolStyleOption()
        {
            var style = _getPlotView()._getHoverStyleOption();
            if (style == null)
            {
                return null;
            }

            return style.symbolStyle;
        }
    }
}
