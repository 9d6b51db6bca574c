/*
 * Plot-area view that hosts a list of coordinate-system views and fans each operation out to them.
 * The load methods build one view per coordinate-system definition through that definition's view
 * builder and append it. Layout, rendering, hit testing, selection checks and disposal then walk
 * that list. Plot views nested under point views, through each point's layout list, are reached by
 * recursion, so selection checks, traversal and plot collection also cover charts drawn inside
 * data points.
 */
using GrapeCity.DataVisualization.Options;
using System;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CoordinateSystemsView<T0, T1> : ChartViewBase<T0, T1>, ICoordinateSystemHostView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IPlotAreaView, IIdentifiableView, ISelectableView, IDisposableResource, IPlotsPaneModel, IChartCommon, IDataSourceLoader where T0 : ILayoutRootView where T1 : ICoordinateLayoutDefinition
	{
		private List<ICoordinateSystemView> coordinateSystemViews;

		public CoordinateSystemsView(T0 owner, T1 definition) : base(owner, definition)
		{
			this.coordinateSystemViews = new List<ICoordinateSystemView>();
		}

		public List<ICoordinateSystemView> _coordinateSystemViews()
		{
			return this.coordinateSystemViews;
		}

		/// <summary>
		/// Data labels use the whole plot area's rectangle, not this pane's own rectangle.
		/// </summary>
		public IRectangle _dataLabelsRectangle()
		{
			return base._getPlotAreaView()._getRectangle();
		}

		/// <summary>
		/// Runs three full passes in a fixed order: every coordinate system resets its data, then
		/// every plot view lays out its data, then each coordinate system lays out, so no
		/// coordinate system lays out before all plots of all systems have laid out their data.
		/// </summary>
		public override void _layoutData()
		{
			List<ICoordinateSystemView>.Enumerator enumerator = this._coordinateSystemViews().GetEnumerator();
			try
			{
				while (enumerator.MoveNext())
				{
					enumerator.Current._resetData();
				}
			}
			finally
			{
				((IDisposable)enumerator).Dispose();
			}
			enumerator = this._coordinateSystemViews().GetEnumerator();
			try
			{
				while (enumerator.MoveNext())
				{
					IPlotView[] array = enumerator.Current._getPlotViews();
					for (int i = 0; i < array.Length; i++)
					{
						array[i]._layoutData();
					}
				}
			}
			finally
			{
				((IDisposable)enumerator).Dispose();
			}
			enumerator = this._coordinateSystemViews().GetEnumerator();
			try
			{
				while (enumerator.MoveNext())
				{
					enumerator.Current._layoutData();
				}
			}
			finally
			{
				((IDisposable)enumerator).Dispose();
			}
		}

		/// <summary>
		/// Returns the first hosted view whose definition has the same type and the same horizontal
		/// and vertical alignment as the given definition, or null when none matches.
		/// </summary>
		public ICoordinateSystemView _coordinateSystemView(ICoordinateSystemDefinition definition)
		{
			List<ICoordinateSystemView>.Enumerator enumerator = this._coordinateSystemViews().GetEnumerator();
			while (enumerator.MoveNext())
			{
				ICoordinateSystemView current = enumerator.Current;
				if (!(current._getDefinition()._getType() != definition._getType()))
				{
					HAlign? currentHAlign = current._getDefinition()._hAlign;
					HAlign? hAlign = definition._hAlign;
					// Lifted-nullable equality: two unset alignments match, but an unset one and a
					// set one do not, so null versus Left fails while null versus null passes.
					if (currentHAlign.GetValueOrDefault() == hAlign.GetValueOrDefault() & currentHAlign.HasValue == hAlign.HasValue)
					{
						VAlign? currentVAlign = current._getDefinition()._vAlign;
						VAlign? vAlign = definition._vAlign;
						if (currentVAlign.GetValueOrDefault() == vAlign.GetValueOrDefault() & currentVAlign.HasValue == vAlign.HasValue)
						{
							return current;
						}
					}
				}
			}
			return null;
		}

		/// <summary>
		/// Stores the rectangle first, then hands the same full rectangle to every coordinate
		/// system, so they all share this pane's area.
		/// </summary>
		protected override void LayoutCore(IChartRenderer renderer, IRectangle rectangle, IRenderContext context)
		{
			base.LayoutCore(renderer, rectangle, context);
			using (List<ICoordinateSystemView>.Enumerator enumerator = this._coordinateSystemViews().GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					enumerator.Current._layout(renderer, rectangle, context);
				}
			}
		}

		/// <summary>
		/// Each coordinate system is drawn twice, the second time with _renderLabel set, so its
		/// labels are drawn after its first pass; the flag is cleared afterwards, so it is false
		/// when the next system's first pass runs.
		/// </summary>
		protected override void RenderOverlay(IChartRenderer renderer, IRenderContext context)
		{
			using (List<ICoordinateSystemView>.Enumerator enumerator = this._coordinateSystemViews().GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					ICoordinateSystemView current = enumerator.Current;
					current._render(renderer, context);
					context._renderLabel = true;
					current._render(renderer, context);
					context._renderLabel = false;
				}
			}
		}

		/// <summary>
		/// Delegates to the definition's own view builder, passing this pane as host; the loaders
		/// skip a null result.
		/// </summary>
		protected ICoordinateSystemView CreateCoordinateSystemView(ICoordinateSystemDefinition definition)
		{
			return definition._viewBuilder._buildCoordinateSystemView(this, definition);
		}

		public override IHitTestResult _hitTest(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter)
		{
			// Tests views in reverse order, so the last one added, which RenderOverlay draws last,
			// is tried first; the first non-null result wins and the base result is the fallback.
			using (List<ICoordinateSystemView>.Enumerator enumerator = ArrayExtensions.reverse<ICoordinateSystemView>(ArrayExtensions.concat<ICoordinateSystemView>(this._coordinateSystemViews())).GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					IHitTestResult result = enumerator.Current._hitTest(point, tolerance, filter);
					if (result != null)
					{
						return result;
					}
				}
			}
			return base._hitTest(point, tolerance, filter);
		}

		/// <summary>
		/// Gathers the plot views from layout views attached to this plot's point views, using each
		/// layout view's own _findAllPlotViews, so deeper nesting is included as far as those views
		/// report it.
		/// </summary>
		private List<IPlotView> CollectNestedPlotViews(IPlotView plotView)
		{
			List<IPlotView> list = new List<IPlotView>();
			using (List<IPointView2>.Enumerator enumerator = plotView._getPointViews().GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					IPlotLayoutView plotLayoutView = enumerator.Current._pointLayoutListView();
					if (plotLayoutView != null)
					{
						using (List<IPlotAreaView>.Enumerator enumerator2 = plotLayoutView._getLayoutViews().GetEnumerator())
						{
							while (enumerator2.MoveNext())
							{
								IPlotAreaView layoutView = enumerator2.Current;
								ArrayExtensions.Append<IPlotView>(list, ArrayExtensions.toArray<IPlotView>(layoutView._findAllPlotViews()));
							}
						}
					}
				}
			}
			return list;
		}

		public override void dispose()
		{
			List<ICoordinateSystemView>.Enumerator enumerator = this._coordinateSystemViews().GetEnumerator();
			while (enumerator.MoveNext())
			{
				enumerator.Current.dispose();
			}
		}

		/// <summary>
		/// Returns true as soon as any plot view, or any plot-area view nested under its point
		/// views, reports a selection; nested checks go through those views' own _hasSelection.
		/// </summary>
		public override bool _hasSelection()
		{
			List<ICoordinateSystemView>.Enumerator enumerator = this._coordinateSystemViews().GetEnumerator();
			while (enumerator.MoveNext())
			{
				IPlotView[] array = enumerator.Current._getPlotViews();
				for (int i = 0; i < array.Length; i++)
				{
					IPlotView plotView = array[i];
					if (plotView._hasSelection())
					{
						return true;
					}
					using (List<IPointView2>.Enumerator enumerator2 = plotView._getPointViews().GetEnumerator())
					{
						while (enumerator2.MoveNext())
						{
							IPlotLayoutView plotLayoutView = enumerator2.Current._pointLayoutListView();
							if (plotLayoutView != null)
							{
								using (List<IPlotAreaView>.Enumerator enumerator3 = plotLayoutView._getLayoutViews().GetEnumerator())
								{
									while (enumerator3.MoveNext())
									{
										if (enumerator3.Current._hasSelection())
										{
											return true;
										}
									}
								}
							}
						}
					}
				}
			}
			return false;
		}

		/// <summary>
		/// Visits plots depth-first: each plot goes to the handler before the plot areas nested
		/// under its points are traversed with the same handler and context.
		/// </summary>
		public override void _traversePlotView<TContext>(Handler2<IPlotView, TContext> handler, TContext context)
		{
			using (List<ICoordinateSystemView>.Enumerator enumerator = this._coordinateSystemViews().GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					IPlotView[] array = enumerator.Current._getPlotViews();
					for (int i = 0; i < array.Length; i++)
					{
						IPlotView plotView = array[i];
						// A null context is allowed, as the plots property passes one;
						// cancellation is checked only before each plot at this level, so a cancel
						// set during nested traversal takes effect at the next plot here.
						if (context != null && context._cancel)
						{
							return;
						}
						handler(plotView, context);
						using (List<IPointView2>.Enumerator enumerator2 = plotView._getPointViews().GetEnumerator())
						{
							while (enumerator2.MoveNext())
							{
								IPlotLayoutView plotLayoutView = enumerator2.Current._pointLayoutListView();
								if (plotLayoutView != null)
								{
									using (List<IPlotAreaView>.Enumerator enumerator3 = plotLayoutView._getLayoutViews().GetEnumerator())
									{
										while (enumerator3.MoveNext())
										{
											enumerator3.Current._traversePlotView<TContext>(handler, context);
										}
									}
								}
							}
						}
					}
				}
			}
		}

		public override List<IPlotsPaneModel> _plotsPaneViews()
		{
			return new List<IPlotsPaneModel>
			{
				this
			};
		}

		/// <summary>
		/// Per coordinate system, its direct plot views come first, then the nested ones of each
		/// plot in the same order; for example, plots P1 and P2 give P1, P2, nested(P1),
		/// nested(P2).
		/// </summary>
		public override List<IPlotView> _findAllPlotViews()
		{
			List<IPlotView> list = new List<IPlotView>();
			using (List<ICoordinateSystemView>.Enumerator enumerator = this._coordinateSystemViews().GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					IPlotView[] array = enumerator.Current._getPlotViews();
					for (int i = 0; i < array.Length; i++)
					{
						IPlotView item = array[i];
						ArrayExtensions.Append<IPlotView>(list, new IPlotView[]
						{
							item
						});
					}
					IPlotView[] array2 = array;
					int num = 0;
					while (num < array2.Length)
					{
						IPlotView plotView = array2[num];
						ArrayExtensions.Append<IPlotView>(list, ArrayExtensions.toArray<IPlotView>(this.CollectNestedPlotViews(plotView)));
						num++;
					}
				}
			}
			return list;
		}

		/// <summary>
		/// Appends one view for each definition that yields a view and loads the data into it right
		/// away; the list is not cleared first.
		/// </summary>
		public override void _loadDataSource(IDataSource2 dataSource)
		{
			using (List<ICoordinateSystemDefinition>.Enumerator enumerator = this.definition._coordinateSystemDefinitions.GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					ICoordinateSystemView coordinateSystemView = this.CreateCoordinateSystemView(enumerator.Current);
					if (coordinateSystemView != null)
					{
						ArrayExtensions.Append<ICoordinateSystemView>(this.coordinateSystemViews, new ICoordinateSystemView[]
						{
							coordinateSystemView
						});
						coordinateSystemView._loadDataSource(dataSource);
					}
				}
			}
		}

		/// <summary>
		/// Same build-and-append step as _loadDataSource, but each view receives the whole
		/// data-source collection.
		/// </summary>
		public void _loadDataSources(IDataSourceCollection dataSources)
		{
			using (List<ICoordinateSystemDefinition>.Enumerator enumerator = this.definition._coordinateSystemDefinitions.GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					ICoordinateSystemView coordinateSystemView = this.CreateCoordinateSystemView(enumerator.Current);
					if (coordinateSystemView != null)
					{
						ArrayExtensions.Append<ICoordinateSystemView>(this.coordinateSystemViews, new ICoordinateSystemView[]
						{
							coordinateSystemView
						});
						coordinateSystemView._loadDataSources(dataSources);
					}
				}
			}
		}

		public ElementType ElementKind
		{
			get
			{
				return (ElementType)EmbeddedArrays.GetInt(24);
			}
		}

		public IChartElement3 parent
		{
			get
			{
				return ChartDefaults._findViewModel(this._owner);
			}
		}

		/// <summary>
		/// Built fresh on each read by traversing all plots, nested ones included, and keeping
		/// those that ModelResolver maps to a non-null model.
		/// </summary>
		public List<IPlotModel> plots
		{
			get
			{
				CoordinateSystemsView<T0, T1>.PlotCollector collector = new CoordinateSystemsView<T0, T1>.PlotCollector();
				collector.plots2 = new List<IPlotModel>();
				this._traversePlotView<IHitItem>(new Handler2<IPlotView, IHitItem>(collector.AddPlotModel), null);
				return collector.plots2;
			}
		}

		/// <summary>
		/// Answers to four extra interface names with itself; any other name is resolved by the
		/// base class.
		/// </summary>
		public override IInterfaceQueryable queryInterface(string name)
		{
			if (name == "ICoordinateSystemsPaneView" || name == "IPlotAreaBoxView" || name == "IDataLabelsView" || name == "IChartItemView")
			{
				return this;
			}
			return base.queryInterface(name);
		}

		private sealed class PlotCollector
		{
			public List<IPlotModel> plots2;

			public PlotCollector()
			{
			}

			/// <summary>
			/// Plot views without a model are skipped; the context argument is ignored.
			/// </summary>
			internal void AddPlotModel(IPlotView plotView, IHitItem context)
			{
				IPlotModel plotModel = ModelResolver._toPlotModel(plotView);
				if (plotModel != null)
				{
					ArrayExtensions.Append<IPlotModel>(this.plots2, new IPlotModel[]
					{
						plotModel
					});
				}
			}
		}
	}
}
