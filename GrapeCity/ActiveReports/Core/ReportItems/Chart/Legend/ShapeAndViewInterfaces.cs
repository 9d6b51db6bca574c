/*
 * Declares the graphics shape contracts (pie, ellipse, line, path, polyline, rectangle and text).
 * Each exposes geometry, style, clipping, transform and a bounding box, and draws itself through
 * an IChartRenderer. The file also declares the view contracts most chart elements build on. IView
 * carries transform, visibility and z-order state and renders with a renderer and an
 * IRenderContext; narrower interfaces add hover, selection, hit testing, labels, layout and
 * bounds. IRenderContext is a mutable set of flags and rectangles shared during rendering, with a
 * stack of queryable contexts managed by push and pop.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using GrapeCity.DataVisualization.Options;

	internal interface IPieShape : IGraphicsShape, IHitTestable3
	{
		double _getCenterX();
		double _getCenterY();
		IPoint2 _getCenter();
		double _getRadius();
		double _getInnerRadius();
		double _getStartAngle();
		/// <summary>
		/// The pie geometry is given as a center, an outer and an inner radius, a start angle and a
		/// sweep angle. The sweep is an extent, not an end angle.
		/// </summary>
		double _getSweepAngle();
	}
	internal interface IEllipseShape : IGraphicsShape, IHitTestable3
	{
		double _getCenterX();
		double _getCenterY();
		double _getRadiusX();
		double _getRadiusY();
	}
	internal interface IHitTestPadding
	{
		/// <summary>
		/// The padding argument is nullable, so a caller can pass null and let the implementer
		/// choose the padding.
		/// </summary>
		double _getHitTestPadding(double? padding);
	}
	internal interface IGraphicsShape : IHitTestable3
	{
		IStyle2 _getStyle();
		IShapeRegion _getClipping();
		ITransformMatrix _getTransform();
		IRectangle _getBoundingBox();
		void Draw(IChartRenderer renderer);
	}
	internal interface ILineShape : IGraphicsShape, IHitTestable3
	{
		double _getX0();
		double _getY0();
		double _getX1();
		double _getY1();
	}
	internal interface IPathShape : IGraphicsShape, IHitTestable3
	{
		IPath _getPath();
		PathFillType _getFillType();
		LineCap _getLineCap();
		LineJoin _getLineJoin();
	}
	internal interface IPolylineShape : IGraphicsShape, IHitTestable3
	{
		System.Collections.Generic.List<double> _getXs();
		System.Collections.Generic.List<double> _getYs();
	}
	/// <summary>
	/// Rectangle shapes expose both edges (right, bottom) and sizes (width, height) for reading,
	/// but only left, top, width and height can be set through IRectangleSetter.
	/// </summary>
	internal interface IRectangleShape : IGraphicsShape, IHitTestable3, IRectangleSetter
	{
		double _getLeft();
		double _getRight();
		double _getTop();
		double _getBottom();
		IPoint2 _getCenter();
		double _getWidth();
		double _getHeight();
	}
	internal interface IRectangleSetter
	{
		void _setLeft(double value);
		void _setTop(double value);
		void _setWidth(double value);
		void _setHeight(double value);
	}
	/// <summary>
	/// Text shapes carry the same edge and size getters as rectangles, but they have no setters.
	/// </summary>
	internal interface ITextShape : IGraphicsShape, IHitTestable3
	{
		string _getText();
		double _getLeft();
		double _getRight();
		double _getTop();
		double _getBottom();
		double _getWidth();
		double _getHeight();
	}

	
	internal interface IVisualOrderProvider
	{
		/// <summary>
		/// Pairs a view comparer with a flag that says whether that ordering should be used.
		/// </summary>
		IComparer2<IView> _visualViewOrderComparer { get; }
		bool _changeVisualViewOrder { get; }
	}
	internal interface IHoverable : IView, IInterfaceQueryable
	{
		bool _isHover();
		void _updateHover(bool hovered);
	}
	internal interface IAnimatable : IView, IInterfaceQueryable
	{
		bool _animationVisible { get; set; }
	}
	internal interface IBoundingRectangleProvider
	{
		IRectangle _getBoundingRectangle();
	}
	internal interface IOwnedView<T0> : IView, IInterfaceQueryable where T0 : IView
	{
		T0 _owner { get; }
	}

	internal interface IIdentifiableView : IView, IInterfaceQueryable
	{
		string Id();
	}
	internal interface IEdgesProvider
	{
		double _getLeft();
		double _getTop();
		double _getRight();
		double _getBottom();
	}

	internal interface IRenderContext : IInterfaceQueryable
	{
		/// <summary>
		/// Contexts are pushed and popped as a pair, and _popContext returns the context that was
		/// removed.
		/// </summary>
		void _pushContext(IInterfaceQueryable context);
		IInterfaceQueryable _popContext();
		IRectangle _dataLabelClipRectangle { get; set; }
		bool _renderLabel { get; set; }
		IRectangle _innerPlotAreaRect { get; set; }
		IRectangle _plotsMarginRectangle { get; set; }
		IRectangle _textAnnotationSymbolRect { get; set; }
		ISize _originalLegendSize { get; set; }
		ISize _legendSymbolSize { get; set; }
		IRectangle _lineCartesianCoordinateSystemContent { get; set; }
		bool _checkOverlap { get; set; }
		IRectangle _otherSideRect { get; set; }
		bool _hovered { get; set; }
		bool _altStyle { get; set; }
		bool _fTextOverlay { get; set; }
		/// <summary>
		/// Nullable, so a context can carry no radial angle at all.
		/// </summary>
		double? _radialAngle { get; set; }
		double _scrollableViewZIndex { get; set; }
		bool _ignoreWrap { get; set; }
		bool _ignored { get; set; }
		SelectionStyleOption apiSelectedStyle { get; set; }
		int _currentZLevel { get; set; }
		/// <summary>
		/// Holds the list of z-levels next to the level currently in use.
		/// </summary>
		System.Collections.Generic.List<int> _zLevels { get; set; }
		QuadrangleStyleOption _quadrangleStyle { get; set; }
		bool _isLowerSame { get; set; }
	}
	internal interface IView : IInterfaceQueryable
	{
		ITransformMatrix _transform { get; set; }
		bool _visible { get; set; }
		int _zLevel { get; set; }
		/// <summary>
		/// Views carry both a z-level and a z-index, so ordering uses two separate integer
		/// properties.
		/// </summary>
		int _zIndex { get; set; }
		IView _getOwnerView();
		bool _isVisible();
		void _render(IChartRenderer renderer, IRenderContext context);
	}
	internal interface ISelectableView : IView, IInterfaceQueryable
	{
		bool _hasSelection();
	}
	internal interface IHitTestable : IView, IInterfaceQueryable
	{
		/// <summary>
		/// The integer tolerance widens the hit area around the point. The filter predicate limits
		/// which results are accepted.
		/// </summary>
		IHitTestResult _hitTest(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter);
	}
	internal interface ILabelView : IView, IInterfaceQueryable, IRotatableLabelView, ITextLabelView, IHitTestable, IChartElement3, IChartElement2
	{
		void _layoutLabel(IChartRenderer renderer, IRenderContext context);
		RotatedRectangle _rectangleShape();
	}
	internal interface ITextLabelView : IView, IInterfaceQueryable
	{
		string _getText();
	}
	internal interface IRotatableLabelView : ITextLabelView, IView, IInterfaceQueryable
	{
		/// <summary>
		/// Overlap is a nullable bool, so a label can be marked overlapping, not overlapping, or
		/// not yet decided.
		/// </summary>
		bool? _getOverlap();
		void _setOverlap(bool? overlap);
		IRotatedRectShape _getRotatedRectangle();
	}
	internal interface ITranslatableLabelView : ITextLabelView, IView, IInterfaceQueryable, IHitTestable
	{
		void _translate(double dx, double dy);
	}
	
	internal interface ILabelTraversal : IInterfaceQueryable
	{
		void _traverseLabelView<TContext>(Handler2<ITextLabelView, TContext> handler, TContext context) where TContext : IHitItem;
	}
	internal interface ILabelOverlapResolver
	{
		/// <summary>
		/// Receives a label traversal in both calls, so one resolver can clear and then reapply
		/// overlap over the same set of labels.
		/// </summary>
		void _resetOverlap(ILabelTraversal labels);
		void _applyOverlap(ILabelTraversal labels);
	}
	internal interface ILayoutable : IView, IInterfaceQueryable
	{
		/// <summary>
		/// Layout receives the renderer, the target rectangle and the render context.
		/// </summary>
		void _layout(IChartRenderer renderer, IRectangle rectangle, IRenderContext context);
	}
	internal interface IBoundable : IView, IInterfaceQueryable
	{
		IRectangle _getRectangle();
		void _setRectangle(IRectangle rectangle);
	}
}
