/*
 * Abstract base for a plot-area view hosted by a layout root: it holds the plot-area definition,
 * the rectangle from the last layout pass and a lazily computed id, and leaves data layout,
 * selection, plot traversal and lookup, data loading and disposal to subclasses. _layout always
 * goes through the virtual LayoutCore, whose base version only stores the rectangle.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class ChartViewBase<T0, T1> : ChartElementBase2<T0>, IPlotAreaView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ISelectableView, IDisposableResource where T0 : ILayoutRootView where T1 : IPlotAreaDefinition
	{
		/// <summary>
		/// Set on the first Id() call and never cleared here, so the id keeps the position the view
		/// had at that moment.
		/// </summary>
		private string cachedId;

		private IRectangle rectangle;

		protected readonly T1 definition;

		public abstract void dispose();

		public abstract void _layoutData();

		public abstract bool _hasSelection();

		public abstract void _traversePlotView<TContext>(Handler2<IPlotView, TContext> handler, TContext context) where TContext : IHitItem;

		public abstract List<IPlotsPaneModel> _plotsPaneViews();

		public abstract List<IPlotView> _findAllPlotViews();

		public abstract void _loadDataSource(IDataSource2 dataSource);

		public ChartViewBase(T0 owner, T1 definition) : base(owner)
		{
			this.rectangle = RectangleValue.ReadOnlyRect;
			this.definition = definition;
		}

		protected string ComputeIdHash()
		{
			// Hashes only this view's index in the owner's layout views, so the suffix follows
			// list order rather than the definition.
			string index = ConvertHelper.toString(ArrayExtensions.indexOf<IPlotAreaView>(this._owner._getLayoutViews(), this));
			return HashHelper._hashCode("" + index);
		}

		public IRectangle _rectangle()
		{
			return this.rectangle;
		}

		protected void SetRectangle(IRectangle rectangle)
		{
			this.rectangle = rectangle;
		}

		public void _layout(IChartRenderer renderer, IRectangle rectangle, IRenderContext context)
		{
			this.LayoutCore(renderer, rectangle, context);
		}

		protected virtual void LayoutCore(IChartRenderer renderer, IRectangle rectangle, IRenderContext context)
		{
			this.SetRectangle(rectangle);
		}

		public IPlotAreaDefinition _getDefinition()
		{
			return this.definition;
		}

		public IChartPlot _getPlotAreaView()
		{
			return this._owner._getPlotAreaView();
		}

		public string Id()
		{
			if (this.cachedId == null)
			{
				this.cachedId = this._owner.Id() + this.ComputeIdHash();
			}
			return this.cachedId;
		}

		public virtual IHitTestResult _hitTest(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter)
		{
			return null;
		}
	}
}
