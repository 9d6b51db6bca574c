/*
 * Abstract base for an overlay item attached to a plot view (the owner, T0) and driven by the
 * overlay definition (T2) passed in at construction. Subclasses supply the default style, the
 * layout work and the data handling. The base forwards _layout to LayoutCore, builds the default
 * style and Id lazily and caches them, and draws colors from the owner's color iterator, falling
 * back to the plot area's iterator. The Id combines the owner's Id with a hash of the overlay type
 * and the overlay's position among the plot definition's overlays.
 */
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Controls;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Layout;
using GrapeCity.DataVisualization.Options;
using GrapeCity.Enterprise.Data.Common;
using GrapeCity.Enterprise.Data.Common.Contracts;
using GrapeCity.Enterprise.Data.ConditionalFormatting;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class OverlayItemBase<T0, T1, T2> : ChartElementBase2<T0>, IView, IInterfaceQueryable, IOverlayItemView, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, IDefinitionProvider<T2>, IDataSource<T1>, IOverlayOptionModel where T0 : IPlotView where T1 : IStyled where T2 : IOverlayDefinition, IDataSource<T1>
	{
		/// <summary>
		/// Filled on the first Id() call and never recomputed. If the overlay list is reordered
		/// later, the cached Id does not change.
		/// </summary>
		string idCache = null;
		/// <summary>
		/// Built on demand by CreateDefaultStyle. If that method returns null, the build is retried
		/// on every _getDefaultStyle call.
		/// </summary>
		IStyle2? defaultStyle = null;
		protected readonly T2 definition;

		protected abstract IStyle2 CreateDefaultStyle();

		protected abstract void LayoutCore(IChartRenderer renderer, IRenderContext context);

		public abstract void _buildOverlayItemViews();

		public abstract void useData();

		public OverlayItemBase(T0 owner, T2 overlayDefinition) : base(owner)
		{
			definition = overlayDefinition;
		}

		public T2 _getDefinition()
		{
			return definition;
		}

		public T1 _getOption()
		{
			return _getDefinition()._getOption();
		}

		public IStyle2 _getDefaultStyle()
		{
			if (defaultStyle == null)
				defaultStyle = CreateDefaultStyle();
			return defaultStyle;
		}

		protected string ComputeIdSuffix()
		{
			var owner = _owner;
			// The position of this item's definition in the plot's overlay list separates overlays
			// that share a type. The key becomes the type text followed by this index text.
			string index = ConvertHelper.toString(ArrayExtensions.indexOf<IOverlayDefinition>(owner._getPlotDefinition()._overlayDefinitions(), _getOverlayDefinition()));
			var overlayDefinition = definition;
			string key = overlayDefinition._getOverlayOption().type + index;
			// The key is prefixed with a fixed resource string before hashing, so the suffix
			// depends only on the overlay type and its position.
			return HashHelper._hashCode(ResourceStrings.LookupString("", 63045) + key);
		}

		private IColorIterator GetColorIterator()
		{
			var owner = _owner;
			IChartPlot plotAreaView = owner._getLayoutView()._getPlotAreaView();
			// The owner's own iterator takes precedence. The plot area's iterator is used only
			// when the owner has none.
			IColorIterator iterator = owner._colorIterator;
			if (iterator == null)
				iterator = plotAreaView._colorIterator;
			return iterator;
		}

		/// <summary>
		/// Returns no hit by default, so an item cannot be hit-tested unless a subclass overrides
		/// this method.
		/// </summary>
		public virtual IHitTestResult? _hitTest(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter)
		{
			return null;
		}

		public IOverlayDefinition _getOverlayDefinition()
		{
			return definition;
		}

		public IColor _getColor()
		{
			// Nothing is cached here; every call asks the chosen iterator for its next color.
			// PaletteColorHolder keeps the drawn color so that callers need not request it again.
			return GetColorIterator().Next(EmbeddedArrays.GetInt(1) != 0);
		}

		public virtual void _initializeStyle()
		{
		}

		public IPlotView _getPlotView()
		{
			// T0 is constrained to IPlotView, so this cast matches the owner's declared type.
			return (IPlotView)_owner;
		}

		public OverlayDisplay _getOverlayDisplay()
		{
			var overlayDefinition = definition;
			return overlayDefinition._getDisplay();
		}

		public void _layout(IChartRenderer renderer, IRenderContext context)
		{
			LayoutCore(renderer, context);
		}

		public string Id()
		{
			if (idCache == null)
				idCache = _owner.Id() + ComputeIdSuffix();
			return idCache;
		}

		public IChartOption option
		{
			get {
				var overlayDefinition = definition;
				return overlayDefinition._getOverlayOption();
			}
		}

		public ElementType ElementKind
		{
			get {
				return (ElementType)EmbeddedArrays.GetInt(71);
			}
		}

		public IChartElement3 parent
		{
			get {
				return (IChartElement3)_owner;
			}
		}

		/// <summary>
		/// Answers with itself for two interface names and null for any other name. It does not
		/// fall back to the base implementation.
		/// </summary>
		public override IInterfaceQueryable? queryInterface(string name)
		{
			if (name == ResourceStrings.LookupString("", 61370))
				return this;
			if (name == ResourceStrings.LookupString("", 58282))
				return this;
			return null;
		}
	}
}
