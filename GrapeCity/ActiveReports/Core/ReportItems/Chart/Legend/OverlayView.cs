/*
 * Builds and gathers annotation item views for the data points named by the option's point path.
 * Item views are found by scanning each symbol data point's overlay views and keeping those whose
 * owner is this overlay, so useData and the bounding rectangle both work over that filtered set.
 * queryInterface also answers the overlay view name that OverlayCasts._toOverlayView checks.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.Data.ExpressionInfo;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Overlay Definition View
	/// </summary>
	internal class OverlayView<TPlotView, TOption, TDefinition> : AnnotationOverlayView<TPlotView, TOption, TDefinition>, IAnnotationOverlayView, IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, IBoundingRectangleProvider2 where TPlotView : CartesianPlotView2 where TOption : IAnnotationOptions where TDefinition : IOverlayDefinition, IDataSource<TOption>
	{
		public OverlayView(TPlotView plotView, TDefinition definition)
			: base(plotView, definition)
		{
		}

		private List<IPointView2> GetPointViews()
		{
			// A point path that parses to null is treated as no points, so the loops that use this
			// list do nothing.
			var pointViews = ChartGeometryHelpers._parsePointPath((IPlotView)this._owner, this._getOption().pointPath) ?? new List<IPointView2>();

			return pointViews;
		}

		protected IAnnotationOverlayModel BuildItemView(SymbolDataPoint point)
		{
			return this.CreateItemView(point);
		}

		private IAnnotationOverlayModel CreateItemView(IPointView point)
		{
			// Only the donut option type produces an item view; any other type gives null.
			if (this.OptionType() == "donut")
			{
				return new TextAnnotationView<TOption, TDefinition, OverlayView<TPlotView, TOption, TDefinition>>(this, (SymbolDataPoint)point);
			}
			return null;
		}

		public override void _buildOverlayItemViews()
		{
			var pointViews = this.GetPointViews();
			foreach (var pointView in pointViews)
			{
				if (pointView is SymbolDataPoint)
				{
					// The returned view is discarded here; _getAnnotationOverlayItemViews reads
					// item views back from the points' overlay lists instead.
					this.BuildItemView((SymbolDataPoint)pointView);
				}
			}
		}

		public override void useData()
		{
			var itemViews = this._getAnnotationOverlayItemViews();

			foreach (var itemView in itemViews)
			{
				// Covers every item view belonging to this overlay, initializing each before
				// applying its conditional format rules.
				itemView.initialize();
				itemView._runConditionalFormatRules();
			}
		}

		public override List<IAnnotationOverlayModel> _getAnnotationOverlayItemViews()
		{
			var result = new List<IAnnotationOverlayModel>();
			var pointViews = this.GetPointViews();
			foreach (var pointView in pointViews)
			{
				if (pointView is SymbolDataPoint)
				{
					var overlayViews = ((SymbolDataPoint)pointView)._overlayItemViews();
					foreach (var overlayView in overlayViews)
					{
						var itemView = this.AsItemView(overlayView);
						if (itemView != null)
						{
							ArrayExtensions.Append(result, new IAnnotationOverlayModel[] { itemView });
						}
					}
				}
			}
			return result;
		}

		protected IAnnotationOverlayModel AsItemView(IOverlayView3 view)
		{
			// A shared point can carry overlay views of other overlays; the reference comparison
			// skips them.
			if ((object)view._getOverlayView() == (object)this)
			{
				return view as IAnnotationOverlayModel;
			}
			return null;
		}

		/// <summary>
		/// Gets the union of the bounding rectangles of the visible overlay items.
		/// </summary>
		/// <returns>The united rectangle, or null when there is none.</returns>
		public IRectangle _getBoundingRectangle()
		{
			var rectangles = new List<IRectangle>();

			foreach (var itemView in this._getAnnotationOverlayItemViews())
			{
				// Hidden items and items without an XyAnnotation bounding provider add nothing;
				// with no rectangles collected the result is null.
				if (itemView._isVisible())
				{
					var provider = itemView.queryInterface("XyAnnotation") as IBoundingRectangleProvider2;

					if (provider != null)
					{
						ArrayExtensions.Append(rectangles, new IRectangle[] { provider._getBoundingRectangle() });
						continue;
					}
				}
			}

			if (rectangles.Count > 0)
			{
				return RectangleHelper._unionOfRectangles(rectangles.ToArray());
			}

			return null;
		}

		public override IInterfaceQueryable queryInterface(string name)
		{
			if (name == "XyAnnotationOverlayModelView")
			{
				return ClonedBounds.Pack(this);
			}
			return base.queryInterface(name);
		}
	}
}
