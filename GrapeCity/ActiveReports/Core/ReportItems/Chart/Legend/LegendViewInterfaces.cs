/*
 * Declares the legend contracts. These cover the legend model (ILegend, plus its grouped, itemized
 * and definition-holding forms), the views that measure, lay out, scroll and render a legend, and
 * the pieces a legend plugs in, such as adopters, initializers, point-view policies and color
 * iterators. Many of these interfaces extend IInterfaceQueryable, so they can be retrieved by name
 * through queryInterface. A legend is initialised with Init against an IChartPlot. Later per-plot
 * work, such as refreshing, applying an adopter or finding related plot and point views, also
 * takes the plot as a parameter.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System.Collections.Generic;
	
	internal interface IDataSourceLoader : IInterfaceQueryable
	{
		void _loadDataSources(IDataSourceCollection dataSources);
	}

	internal interface ILegendAdopter
	{
		/// <summary>
		/// Receives both the plot and the legend, so a single adopter can connect the two in either
		/// direction.
		/// </summary>
		void _apply(IChartPlot plot, ILegend legend);
	}
	internal interface ILegendAdopterProvider : IInterfaceQueryable
	{
		ILegendAdopter _buildLegendAdopter(IPlotDefinition plotDefinition);
	}
	internal interface ILegendLayout
	{
		/// <summary>
		/// Push receives each view together with its rectangle. layout takes no arguments, so it
		/// can only work from state gathered earlier, which means views are pushed before layout is
		/// called.
		/// </summary>
		void Push(ILegendView view, IRectangle rectangle);
		void layout();
	}

	internal interface ILegendView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IBoundable, IMeasurable, ILayoutable, IDisposableResource, ILabelTraversal
	{
		ILegendOptions _option { get; }
		string _getTitle();
		GrapeCity.DataVisualization.Options.LegendPosition _position();
		GrapeCity.DataVisualization.Options.Position _labelPosition();
		MarginOption _margin();
		GrapeCity.DataVisualization.Chart.Orientation _orientation();

		IColor _iconColor();
		ILegendContentView _contentView();
		ILegendListView _legendListView();
		IChartPlot _getPlotAreaView();
		/// <summary>
		/// Sets the list view that owns this legend view. _legendListView returns it afterwards.
		/// </summary>
		void _internalParentView(ILegendListView listView);
		IPositionedItem _legendsOption();
		bool _isVertical();
		bool _canScroll();
		ISize _getScrollContentSize();
		void _refresh();
		ILegendItem _getDefinition();

		/// <summary>
		/// The scroll rectangle and the logical content size are both settable. Together with
		/// _canScroll and _getScrollContentSize, they describe how the content extends beyond its
		/// visible area.
		/// </summary>
		IRectangle __scrollRect { get; set; }
		ISize _contentLogicSize { get; set; }
	}
	internal interface ILegendListLayout
	{
		void layoutHorizontal(System.Collections.Generic.List<LayoutItem> items);
		void layoutVertical(System.Collections.Generic.List<LayoutItem> items);
	}

	/// <summary>
	/// A legend group is itself an ILegend that holds a list of ILegend, so one group can contain
	/// another.
	/// </summary>
	internal interface ILegendGroup : ILegend, IInterfaceQueryable
	{
		System.Collections.Generic.List<ILegend> _legends { get; }
	}


	internal interface ILegendPointViewsProvider : IInterfaceQueryable
	{
		System.Collections.Generic.List<IPointView2> _getPointViews(IChartPlot plot, ILegend legend);
	}

	internal interface ILegendDataPointsPolicyProvider : IInterfaceQueryable
	{
		/// <summary>
		/// Builds the policy that collects the point views tied to a given legend, one policy per
		/// legend passed in.
		/// </summary>
		ILegendPointViewsProvider _buildDataPointsPolicy(ILegend legend);
	}

	internal interface ILegendContentView : IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IScrollableView, IBoundable, ILayoutable, IMeasurable
	{
		ILegendView _legendView();
		/// <summary>
		/// _enlarge returns a size, and _restore takes no arguments. The content view therefore has
		/// to keep whatever state _restore needs to undo the enlargement.
		/// </summary>
		ISize _enlarge();
		void _restore();
		bool _intersectWith(RotatedRectangle rectangle);
		GrapeCity.DataVisualization.Chart.Orientation _orientation();
	}

	internal interface ILegend : IInterfaceQueryable
	{
		System.Collections.Generic.List<string> _labels { get; }
		ILegendAdopter _getLegendAdopter();
		void Init(IChartPlot plot);
		GrapeCity.DataVisualization.Chart.LegendVisualType _visualType();
		int Kind();
		/// <summary>
		/// Kind returns a plain int, unlike _visualType, which returns the LegendVisualType enum.
		/// </summary>
		ILegendOptions _getLegendOption();
		bool _getAvailable();
		ILegendItem _getDefinition();
		System.Collections.Generic.List<IPlotView> _findRelatedPlotViews(IChartPlot plot);
		void _refresh(IChartPlot plot);
	}

	internal interface ILegendLabelView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IBoundable, IMeasurable, ILayoutable, ITextLabelView
	{
		GrapeCity.DataVisualization.Options.TextOverflow _textOverflow();
	}
	internal interface ILegendInitializer
	{
		void Init(IChartPlot plot);
	}
	internal interface ILegendInitializerProvider : IInterfaceQueryable
	{
		ILegendInitializer _buildLegendInitializer(ILegend legend);
	}

	internal interface IColorIteratorProvider : IInterfaceQueryable
	{
		IColorIterator _getColorIterator(IChartPlot plot);
	}
	internal interface ILegendSource
	{
		IPlotDefinition Definition { get; }
		GrapeCity.DataVisualization.Options.LegendType LegendType { get; }
		ILegendOptions Option { get; }
	}

	internal interface ILegendOptionPickPolicy
	{
		System.Collections.Generic.List<ILegendOptions> _mergeOptions { get; }
		/// <summary>
		/// Looks up an option by plot definition and legend type. _mergeOptions holds the list of
		/// options the policy chooses from.
		/// </summary>
		ILegendOptions _findLegendOption(IPlotDefinition plotDefinition, GrapeCity.DataVisualization.Options.LegendType legendType);
	}
	internal interface ILegendDefinitionHost : ILegend, IInterfaceQueryable
	{
		ILegendItem _definition1111 { get; }
	}

	internal interface IItemizedLegend : IItemizedLegendDataModel, ILegend, IInterfaceQueryable
	{
		/// <summary>
		/// Maps each data-point key to the list of point views that share it, using
		/// BucketDictionary keyed by ChartValue.
		/// </summary>
		BucketDictionary<ChartValue, System.Collections.Generic.List<IPointView2>> _dataPointKeysMap { get; }
	}

	internal interface IItemizedLegendItem : ILegendItemData, ILegendSymbolData, ILegendItemColor, IInterfaceQueryable
	{
		ChartValue _dataPointKey();
		System.Collections.Generic.List<IPointView2> _getRelatedPointViews();
	}

	internal interface IKeyValueLegendItem : IItemizedLegendItem, ILegendItemData, ILegendSymbolData, ILegendItemColor, IInterfaceQueryable
	{
		/// <summary>
		/// Adds a Key and a value on top of the _dataPointKey inherited from IItemizedLegendItem.
		/// </summary>
		ChartValue Key { get; }
		ChartValue value { get; }
	}

	internal interface ILegendItemColor
	{
		IColor _color();
		void _updateColor(IColor color);
	}

	internal interface IItemizedLegendView : ILegendContentView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IScrollableView, IBoundable, ILayoutable, IMeasurable
	{
		List<ILegendItemView> _legendItemViews();
		ISize calcInnerContentSize();
		ItemizedLegend _itemizedLegendView();
		/// <summary>
		/// Init takes a size, unlike ILegend.Init, which takes a plot.
		/// </summary>
		void Init(ISize size);
	}

	internal interface IItemizedLegendDataModel : ILegend, IInterfaceQueryable
	{
		List<ILegendItemData> _items();
	}

	internal interface ILegendItemData : ILegendSymbolData, ILegendItemColor, IInterfaceQueryable
	{
		IItemizedLegendDataModel _getIItemizedLegendDataModel();
		string _labelFormat();
		System.Collections.Generic.List<IPlotDefinition> _relatedPlotDefinition(IChartPlot plot);
		string _title();
		ILegendItem2 _getLegendItemOption();
		/// <summary>
		/// _setOption and _applyOption take the same option type but are declared as two separate
		/// operations. Callers must pick the one they need.
		/// </summary>
		void _setOption(ILegendItem2 option);
		void _applyOption(ILegendItem2 option);
		ILegendItemLabelViewBuilder _getLegendItemLabelViewBuilder();
		ILegendSymbolViewFactory _getLegendSymbolViewBuilder();
		/// <summary>
		/// A settable flag, so each item records whether it is currently filtered.
		/// </summary>
		bool _filtered { get; set; }
	}
	/// <summary>
	/// Like ILegendLabelView, but it also implements IHoverable, so item labels can track a hover
	/// state.
	/// </summary>
	internal interface ILegendItemLabelView : IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IBoundable, IHoverable, ITextLabelView, IMeasurable, ILayoutable
	{
		GrapeCity.DataVisualization.Options.TextOverflow _textOverflow();
	}
	internal interface ILegendItemLabelViewBuilder
	{
		ILegendItemLabelView _buildLegendItemLabelView(ILegendItemView itemView);
	}
}
