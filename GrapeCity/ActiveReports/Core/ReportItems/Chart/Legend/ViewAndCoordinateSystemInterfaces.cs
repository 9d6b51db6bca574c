/*
 * Declares contracts for measuring, scrolling, selecting and animating views, plus the
 * shape-drawing, palette, color and chart-control interfaces. It also declares the coordinate
 * system definitions, builders and views, including the polar variant. Measuring takes a renderer
 * and an available size and returns an IMeasureResult that carries a size. A coordinate system
 * definition lists its plot and axis definitions and carries a view builder, which turns the
 * definition plus a plot area view into a coordinate system view. That view exposes its plot list,
 * its plot views, and its steps for loading, resetting and laying out data.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System.Collections.Generic;
	using GrapeCity.DataVisualization.Options;
	
	internal interface IMeasurable
	{
		/// <summary>
		/// Takes the renderer and the space available, and returns a result whose Size is the
		/// measured size.
		/// </summary>
		IMeasureResult _measure(IChartRenderer renderer, ISize availableSize);
	}

	internal interface IMeasureResult
	{
		ISize Size { get; }
	}
	
	internal interface IScrollableView : IView, IInterfaceQueryable, IBoundable, ILayoutable
	{
		bool _canScroll();
		/// <summary>
		/// The logical size is the full scrollable extent. _getScrollX and _getScrollY give the
		/// current offset within it, and _scrollTo sets that offset.
		/// </summary>
		ISize _getLogicSize();
		double _getScrollX();
		double _getScrollY();
		void _scrollTo(double x, double y);
	}

	internal interface IAdornerLocationBuilder<T0> where T0 : IView
	{
		System.Collections.Generic.List<IPoint2> _buildAdornerLocations(T0 view);
	}
	internal interface IAdornerView : ISelectionView, IView, IInterfaceQueryable
	{
		List<IPoint2> _getAdornerLocations();
	}
	internal interface ISelectionView : IView, IInterfaceQueryable
	{
		bool _isSelected();
		void _updateSelected(bool selected);
	}

	internal interface IAnimationCache : IEqualityChecker<IAnimationCache>
	{
		bool _isVisible { get; }
		/// <summary>
		/// Takes another cache as its source, so one cache object can receive the state of another.
		/// </summary>
		void _assign(IAnimationCache source);
	}

	internal interface IPointArrayCache : IAnimationCache, IEqualityChecker<IAnimationCache>
	{
		System.Collections.Generic.List<double> _getXs();
		void _setXs(System.Collections.Generic.List<double> xs);
		System.Collections.Generic.List<double> _getYs();
		void _setYs(System.Collections.Generic.List<double> ys);
	}
	internal interface ICachedShapeView : IShapeView, IView, IInterfaceQueryable
	{
		IAnimationCache _getCache();
	}

	internal interface IShapeDrawer : IStyleProvider
	{
		void _drawShape(IChartRenderer renderer, IRenderContext context);
	}

	internal interface IShapeView : IView, IInterfaceQueryable
	{
		IShapeDrawer _getGraphicsShape();
	}

	internal interface IRippleShapeView : ICachedShapeView, IShapeView, IView, IInterfaceQueryable
	{
		IPath _getRipplePathByPixel(double pixels);
		IPath _getRipplePathByPercentage(double percentage);
	}
	internal interface IScaleAnimatedView : ICachedShapeView, IShapeView, IView, IInterfaceQueryable
	{
		/// <summary>
		/// Two forms of the same scale animation: one driven by a percentage, the other by a pixel
		/// amount.
		/// </summary>
		void _runPercentageScaleAnimation(IAnimationCache cache, double percentage);
		void _runPixelScaleAnimation(IAnimationCache cache, double pixels);
	}

	internal interface IRippleSymbolView : ICachedShapeView, IShapeView, IView, IInterfaceQueryable
	{
		ISymbol _getRippleSymbolByPixel(double pixels);
		ISymbol _getRippleSymbolByPercentage(double percentage);
	}
	internal interface IUpdateAnimatedView : ICachedShapeView, IShapeView, IView, IInterfaceQueryable
	{
		/// <summary>
		/// Receives the source and target caches together with a progress value, so the view can
		/// produce a state between the two.
		/// </summary>
		void _runUpdateAnimation(IAnimationCache source, IAnimationCache target, double progress);
	}

	internal interface IStyleProvider
	{
		IStyle2 _getStyle(IRenderContext context);
	}

	internal interface IPointArrayShape : IShapeDrawer, IStyleProvider
	{
		List<double> _getXs();
		List<double> _getYs();
	}

	internal interface IRectShape : IShapeDrawer, IStyleProvider
	{
		IRectangle _getRect();
		void _setRect(IRectangle rectangle);
	}
	internal interface ITextMeasurer
	{
		IMeasureResult _measure(IChartRenderer renderer, ISize availableSize);
		/// <summary>
		/// Measures against an available size, then builds text shapes for a given rectangle. These
		/// are two calls with different inputs.
		/// </summary>
		List<ITextShape> _buildGraphicsShapes(IRectangle rectangle);
	}
	internal interface ITextView : IBoundable, IView, IInterfaceQueryable, IHoverable, IMeasurable, ILayoutable
	{
		string Text { get; }
		IStyle2 _externalStyle { get; set; }
		IMeasureResult _getMeasureInfo();
	}

	internal delegate void PluginAction<T0>(T0 host) where T0 : IPluginHost;

	internal interface ILegendPickPolicyProvider
	{
		ILegendOptionPickPolicy _getLegendOptionPickPolicy();
	}

	internal interface IPaletteColorProviderHost
	{
		IPaletteColorProvider _getPaletteColorProvider();
	}
	internal interface IPlotDefinitionProvider
	{
		IPlotDefinition _getPlotDefinition();
	}

	internal interface ISymbolDefinitionHost
	{
		ISymbolDefinitionCollection _getSymbolDefinitionProvider();
	}
	internal interface IValueColorProviderHost
	{
		IValueColorProvider _getValueColorProvider();
	}

	internal interface IChartControl
	{
		void _requestRefreshData();
		void _requestRefresh();
		void _requestInvalidate();
		IRenderable2 _getSurfaceRender();
		IHitTestResult hitTest(IPoint2 point, IPredicate<IHitTestResult> filter);
		/// <summary>
		/// Has the same signature as hitTest, but is declared as a separate member.
		/// </summary>
		IHitTestResult _internalHitTest(IPoint2 point, IPredicate<IHitTestResult> filter);
		IChartLayoutOptions model { get; }
		/// <summary>
		/// Read-only from this interface; it reports whether resizing animates.
		/// </summary>
		bool _animationOnResize { get; }

	}
	internal interface IControlHost : IInterfaceQueryable
	{
		IChartControl _getControl();
	}

	internal interface IColorIterator
	{
		bool _equalsWith(IColorIterator other);
		/// <summary>
		/// The advance flag lets a caller read the next color without moving the iterator.
		/// </summary>
		IColor Next(bool advance);
	}

	internal interface IPaletteColorProvider
	{
		System.Collections.Generic.List<IColorOption> _colorOptions { get; }
		IColor _defaultColor();
		/// <summary>
		/// The index is a double rather than an int.
		/// </summary>
		IColor _colorWithIndex(double index);
	}

	internal interface IValueColorProvider
	{
		System.Collections.Generic.List<PaletteColor> _colorWithValueOptions { get; }
		IColor _colorWithValue(ChartValue value);
	}

	internal interface ICoordinateSystemDefinition : IAxisSource, IAxisTarget
	{
		string Type { get; }
		HAlign? _hAlign { get; }
		VAlign? _vAlign { get; }
		PluginRegistry _pluginCollection { get; }
		System.Collections.Generic.List<IPlotDefinition> _plotDefinitions { get; }
		System.Collections.Generic.List<ILayoutContext> _axisDefinitions { get; }
		ICoordinateSystemViewBuilder _viewBuilder { get; }
		string _getType();
		IDataSchema _findDataSchema(string name);
	}
	internal interface ICoordinateSystemDefinitionBuilder : IInterfaceQueryable
	{
		/// <summary>
		/// Horizontal and vertical alignment are nullable, so either one can be left unset when the
		/// definition is built.
		/// </summary>
		ICoordinateSystemDefinition _buildCoordinateSystemDefinition(ICoordinateLayoutDefinition layout, string name, System.Nullable<HAlign> hAlign, System.Nullable<VAlign> vAlign);
	}
	internal interface ICoordinateSystemView : IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ILayoutable, IDisposableResource, IChartElement2, IDataSourceLoader
	{
		ICoordinateSystemDefinition _getDefinition();
		IPlotAreaView _getLayoutView();
		IPlotListView _getPlotListView();
		IPlotView[] _getPlotViews();
		double _getHorizontalViewSize();
		void _setHorizontalViewSize(double size);
		double _getVerticalViewSize();
		void _setVerticalViewSize(double size);
		IRectangle _rectangle();
		void _resetData();
		void _layoutData();
		/// <summary>
		/// Loads one data source. The inherited _loadDataSources takes a whole collection.
		/// </summary>
		void _loadDataSource(IDataSource2 dataSource);
	}
	internal interface ICoordinateSystemViewBuilder
	{
		ICoordinateSystemView _buildCoordinateSystemView(IPlotAreaView plotAreaView, ICoordinateSystemDefinition definition);
	}
	internal interface IPlotListView : IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IScrollableView, IBoundable, ILayoutable
	{
		ICoordinateSystemView _getCoordinateSystemView();
		IPlotView[] _getPlotViews();
	}
	internal interface IPlotViewsHolder
	{
		List<IPlotView> _plotViews { get; }
	}
	internal interface IScrollOffset
	{
		double _getScrollX();
		double _getScrollY();
	}

	
	internal interface IPolarCoordinateSetter : IInterfaceQueryable
	{
		void _setRadius(double radius);
		void _setCenter(IPoint2 center);
	}
	
	internal interface IPolarCoordinateSystemView : ICoordinateSystemView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ILayoutable, IDisposableResource, IChartElement2, IDataSourceLoader
	{
		double _getRadius();
		IPoint2 _getCenter();
		IPoint2 _toPoint(IPolarPoint polar);
		/// <summary>
		/// _toPoint and _toPolar convert between cartesian points and polar points around this
		/// view's center and radius.
		/// </summary>
		IPolarPoint _toPolar(IPoint2 point);
		double _normalizeRadian(double radian);
		/// <summary>
		/// Works on an IPolarPoint, which is cloneable, so a caller can adjust a copy without
		/// changing the original point.
		/// </summary>
		IPolarPoint _adjustPolarCoordinateRadian(IPolarPoint polar);
	}

	
	internal interface IPolarPoint : ICloneable<IPolarPoint>, IEqualityChecker<IPolarPoint>
	{
		/// <summary>
		/// Both radius and radian are settable, so a polar point can be changed in place.
		/// </summary>
		double _radius { get; set; }
		double _radian { get; set; }
	}

	/// <summary>
	/// Derives from ChartElementBase3 and implements the polar definition interface, together with
	/// the general coordinate system definition contracts.
	/// </summary>
	internal class PolarCoordinateSystemDefinition : ChartElementBase3, IPolarCoordinateSystemDefinition, ICoordinateSystemDefinition, IAxisSource, IAxisTarget
	{
		/// <summary>
		/// Being a const, this value is copied into every assembly that references it at compile
		/// time.
		/// </summary>
		public const string _type = "Polar";
	}
}
