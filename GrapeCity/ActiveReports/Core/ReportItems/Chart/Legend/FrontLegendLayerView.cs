/*
 * Lays out, renders and hit-tests, as one front layer, the legends of a plot area whose position
 * converts to the integer 24. The constructor groups those legends by legends option, using
 * LegendsOptionEqualityComparer to decide equality, and wraps each group in a LegendLayout2 owned
 * by this view. Layout, render, hit test and dispose then go through those group layouts. Render
 * clips to the container rectangle of the first layout and draws all groups inside one renderer
 * group.
 */
using System;
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.PageReportModel;
using GrapeCity.ActiveReports.Core.Rendering.Internal;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class FrontLegendLayerView : ChartElementBase2<IChartPlot>, ILegendLayerView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IDisposableResource
	{
		/// <summary>
		/// One LegendLayout2 per distinct legends option, in the order each option is first seen;
		/// assigned only by the constructor.
		/// </summary>
		private readonly List<LegendLayout2> layouts;

		public FrontLegendLayerView(IChartPlot plotArea, List<ILegendView> legends) : base(plotArea)
		{
			List<LegendContext> _obj = new List<LegendContext>();
			using (List<ILegendView>.Enumerator enumerator = legends.GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					FrontLegendLayerView.LegendItemMatcher matcher = new FrontLegendLayerView.LegendItemMatcher();
					matcher.Item = enumerator.Current;
					// Legends with any other position value are skipped, so this layer never holds
					// them.
					if ((int)matcher.Item._position() != 24)
					{
						continue;
					}
					// Looks for an existing group with an equal legends option; for example
					// options A, B, A give two groups, the first and third legends under A and the
					// second under B.
					LegendContext found = HashHelper._find<LegendContext>(_obj, new Matcher<LegendContext>(matcher.MatchesLegendsOption));
					if (found != null)
					{
						found.Views.Add(matcher.Item);
					}
					else
					{
						_obj.Add(new LegendContext(matcher.Item._legendsOption(), new List<ILegendView>()
						{
							matcher.Item
						}));
					}
				}
			}
			List<LegendLayout2> groupLayouts = new List<LegendLayout2>();
			using (List<LegendContext>.Enumerator enumerator1 = _obj.GetEnumerator())
			{
				while (enumerator1.MoveNext())
				{
					LegendContext context = enumerator1.Current;
					// Each group becomes a layout whose owner is the legends option its views
					// share.
					groupLayouts.Add(new LegendLayout2(this, context.Views, context.Owner));
				}
			}
			this.layouts = groupLayouts;
		}

		public List<ILegendView> _getLegendViews()
		{
			List<ILegendView> list = new List<ILegendView>();
			using (List<LegendLayout2>.Enumerator enumerator = this.layouts.GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					list.AddRange(enumerator.Current._legendViews());
				}
			}
			return list;
		}

		public IRectangle _layout(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
		{
			// Every group is laid out against this one copy of bounds, and the copy is returned;
			// nothing here subtracts the groups' sizes from it.
			IRectangle rectangle = bounds.clone();
			using (List<LegendLayout2>.Enumerator enumerator = this.layouts.GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					LegendLayout2 current = enumerator.Current;
					if (current == null)
					{
						continue;
					}
					current._layout(renderer, rectangle, context);
				}
			}
			return rectangle;
		}

		public override void _render(IChartRenderer renderer, IRenderContext context)
		{
			if (this._zLevel != context._currentZLevel)
			{
				return;
			}
			// With no groups there is nothing to draw, and this also guards the layouts[0] read
			// below.
			if (this.layouts.Count <= 0)
			{
				return;
			}
			// Only the first group's container rectangle is checked and used as the clip region;
			// if its width or height is not positive, no group is drawn.
			IRectangle _obj = this.layouts[0]._containerRect();
			if (!(_obj.width > (double)0) || !(_obj.height > (double)0))
			{
				return;
			}
			// The callback object carries this view and the render context, so every layout can be
			// rendered when the renderer invokes RenderGroup.
			FrontLegendLayerView.GroupRenderContext _obj1 = new FrontLegendLayerView.GroupRenderContext();
			_obj1.Owner = this;
			_obj1.State = context;
			IShapeRegion rectangleRegion = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(_obj.left, _obj.top, _obj.width, _obj.height);
			renderer.drawGroup(null, rectangleRegion, null, new ChartViewAction(_obj1.RenderGroup));
		}

		public IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
		{
			if (this._zLevel != zLevel)
			{
				return null;
			}
			IHitTestResult result = null;
			// Groups are tried in reverse list order, so where they overlap, a group drawn later
			// is tested first; the first non-null result is returned.
			using (List<LegendLayout2>.Enumerator enumerator = ArrayExtensions.reverse<LegendLayout2>(ArrayExtensions.slice<LegendLayout2>(this.layouts)).GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					LegendLayout2 current = enumerator.Current;
					result = (current != null ? current._hitTest(point, zLevel, filter) : null);
					if (result != null)
					{
						return result;
					}
				}
			}
			return null;
		}

		public override IInterfaceQueryable queryInterface(string name)
		{
			// Answers only to the same name LegendLayerDefinitionResolver uses as its plugin type;
			// any other name gives null.
			if (name == "LegendViewManagerModel")
			{
				return this;
			}
			return null;
		}

		public IChartPlot _getPlotAreaView()
		{
			return base._owner;
		}

		/// <summary>
		/// Disposes each non-null group layout.
		/// </summary>
		public void dispose()
		{
			using (List<LegendLayout2>.Enumerator enumerator = this.layouts.GetEnumerator())
			{
				while (enumerator.MoveNext())
				{
					LegendLayout2 current = enumerator.Current;
					if (current == null)
					{
						continue;
					}
					current.dispose();
				}
			}
		}

		/// <summary>
		/// Holds the legend being grouped so MatchesLegendsOption can serve as the predicate passed
		/// to HashHelper._find.
		/// </summary>
		private sealed class LegendItemMatcher
		{
			public ILegendView Item;

			public LegendItemMatcher()
			{
			}

			internal bool MatchesLegendsOption(LegendContext context)
			{
				return LegendsOptionEqualityComparer._legendsOptionEqualityComparer._equalsWith(context.Owner, this.Item._legendsOption());
			}
		}

		private sealed class GroupRenderContext
		{
			public FrontLegendLayerView Owner;

			public IRenderContext State;

			public GroupRenderContext()
			{
			}

			/// <summary>
			/// Renders the groups in list order, inside the group the renderer opened with the
			/// first layout's clip region.
			/// </summary>
			internal void RenderGroup(IChartRenderer renderer)
			{
				using (List<LegendLayout2>.Enumerator enumerator = this.Owner.layouts.GetEnumerator())
				{
					while (enumerator.MoveNext())
					{
						enumerator.Current._render(renderer, this.State);
					}
				}
			}
		}
	}
}
