/*
 * Draws connector lines between neighbouring bars of each waterfall series. DrawCore rebuilds the
 * shared _connectors list and walks every group, then every series, through a ConnectorDrawState.
 * For each pair of adjacent visible points, CreateConnector builds a line between edges of the two
 * bar rectangles. The edges are picked from axis swap, axis reversal and whether each bar's value
 * rises. The collected lines are then drawn in one group, clipped to the plot's clipping region.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Core.Font;
using GrapeCity.DataVisualization.Mathematics;
using GrapeCity.DataVisualization.Rendering;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Style;
using GrapeCity.DataVisualization.PrivateScript;
using GrapeCity.DataVisualization.PrivateScript.Chart.Core;
using GrapeCity.DataVisualization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class WaterfallConnectorOverlay<TData, TOverlay, THost> : CartesianViewBase<TData, TOverlay, THost>, ItemView, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IWaterfallConnector where TData : ChartDataSource where TOverlay : IOverlayDefinition where THost : IWaterfallPlotHost, IDefinitionProvider<TOverlay>, IDataSource<TData>
	{
		/// <summary>
		/// Replaced on every non-label draw pass; the nested state fills it during traversal and
		/// reads it back when drawing.
		/// </summary>
		private List<ILineShape> _connectors = new List<ILineShape>();

		public WaterfallConnectorOverlay(THost owner, GroupView groupView) : base(owner, groupView)
		{
		}

		/// <summary>
		/// Returns the owner as the waterfall host, whose default style is the base of the
		/// connector style.
		/// </summary>
		public IWaterfallPlotHost _ConnectLineWaterfallOverlayView()
		{
			return (IWaterfallPlotHost)_owner;
		}

		/// <summary>
		/// Left empty because connector geometry is worked out in DrawCore from the bars'
		/// rectangles.
		/// </summary>
		protected override void LayoutCore(IChartRenderer renderer, IRenderContext context)
		{
		}

		/// <summary>
		/// Starts from a blank style, applies the host's default style and then the option's
		/// connectorLineStyle, in that order, so connector settings are laid over the default.
		/// </summary>
		private IStyle2 BuildConnectorStyle()
		{
			IStyle2 style = StyleBuilder._buildStyle(default(double?), null, default(double?), null, default(double?), null, default(bool?));
			StyleBuilder._applyStyle(style, _ConnectLineWaterfallOverlayView()._getDefaultStyle());
			ChartStyleConverter._applyLineStyleFromStyleOption(style, GetOption().connectorLineStyle);
			return style;
		}

		/// <summary>
		/// Returns null unless both points are AttachmentHost bars; CollectConnectors drops null
		/// results. When swapped, CombineFlags over horizontal reversal and the rising test picks
		/// the x edge, and vertical reversal alone picks top or bottom. When not swapped, the two
		/// roles trade places.
		/// </summary>
		protected virtual ILineShape CreateConnector(IPointView from, IPointView to, IStyle2 style)
		{
			AttachmentHost fromBar = default(AttachmentHost), toBar = default(AttachmentHost);
			CartesianGroupView groupView = _getCartesianGroupView();
			bool xReversed = groupView._horizontalAxisView()._scaleModel._getReversed();
			bool yReversed = groupView._verticalAxisView()._scaleModel._getReversed();
			if (from is AttachmentHost && to is AttachmentHost)
			{
				double swappedStartY, swappedEndX, swappedEndY, startY, endX, endY;
				fromBar = (AttachmentHost)from;
				toBar = (AttachmentHost)to;
				if (IsSwapped())
				{
					double swappedStartX = (CombineFlags(xReversed, IsValueRising(fromBar)) ? fromBar._getBarRectangle().right : fromBar._getBarRectangle().left);
					swappedStartY = (yReversed ? fromBar._getBarRectangle().top : fromBar._getBarRectangle().bottom);
					swappedEndX = (CombineFlags(xReversed, IsValueRising(toBar)) ? toBar._getBarRectangle().left : toBar._getBarRectangle().right);
					swappedEndY = (yReversed ? toBar._getBarRectangle().bottom : toBar._getBarRectangle().top);
					return new LineShape(swappedStartX, swappedStartY, swappedEndX, swappedEndY, style);
				}
				// Unswapped: start at the first bar's left edge and end at the next bar's right
				// edge, each moved to the other side when the horizontal axis is reversed.
				double startX = (xReversed ? fromBar._getBarRectangle().right : fromBar._getBarRectangle().left);
				startY = (CombineFlags(yReversed, IsValueRising(fromBar)) ? fromBar._getBarRectangle().top : fromBar._getBarRectangle().bottom);
				endX = (xReversed ? toBar._getBarRectangle().left : toBar._getBarRectangle().right);
				endY = (CombineFlags(yReversed, IsValueRising(toBar)) ? toBar._getBarRectangle().bottom : toBar._getBarRectangle().top);
				return new LineShape(startX, startY, endX, endY, style);
			}
			return null;
		}

		/// <summary>
		/// Missing value or previous is treated as 0; false only when value is strictly below
		/// previous, so equal values and a null display value count as rising. Example: value 5,
		/// previous 8 gives false; value null, previous 3 compares 0 with 3 and gives false; value
		/// 4, previous null gives true.
		/// </summary>
		protected bool IsValueRising(IPointView point)
		{
			double? value = default(double?), previous = default(double?);
			IPreviousValue displayValue = point._getDisplayValue();
			if (displayValue != null)
			{
				double? current, prior;
				value = displayValue.value;
				previous = displayValue.previous;
				if (!(value.HasValue))
				{
					value = 0d;
				}
				if (!(previous.HasValue))
				{
					previous = 0d;
				}
				current = value;
				prior = previous;
				if (current.GetValueOrDefault() < prior.GetValueOrDefault() & (current.HasValue & prior.HasValue))
				{
					return false;
				}
			}
			return true;
		}

		protected override void DrawCore(IChartRenderer renderer, IRenderContext context)
		{
			WaterfallConnectorOverlay<TData, TOverlay, THost>.ConnectorDrawState state = new WaterfallConnectorOverlay<TData, TOverlay, THost>.ConnectorDrawState();
			state.Owner = this;
			// Label passes return before the list is replaced, so they draw no connectors and keep
			// the previous list.
			if (context._renderLabel)
			{
				return;
			}
			_connectors = new List<ILineShape>();
			// Set before the traversal because CollectConnectors hands this style to every line it
			// creates.
			state.ConnectorStyle = BuildConnectorStyle();
			_getCartesianGroupView()._getCartesianPlotView()._traverseCartesianGroupView<IHitItem>(new Handler2<CartesianGroupView, IHitItem>(state.VisitSeries), null);
			// No draw group is opened when no pair of bars produced a line.
			if (_connectors.Count > 0)
			{
				renderer.drawGroup(null, _getCartesianGroupView()._getCartesianPlotView()._getClippingRegion(), null, new ChartViewAction(state.DrawConnectors));
			}
		}

		/// <summary>
		/// Carries what the traversal callbacks share: the owning overlay, the connector style and
		/// a cached per-series visitor.
		/// </summary>
		private sealed class ConnectorDrawState
		{
			public WaterfallConnectorOverlay<TData, TOverlay, THost> Owner;

			public IStyle2 ConnectorStyle;

			public Handler2<ICartesianSeriesView, IHitItem> SeriesVisitor;

			public ConnectorDrawState()
			{
			}

			internal void VisitSeries(CartesianGroupView groupView, IHitItem hitItem)
			{
				CartesianGroupView group = groupView;
				// Created on the first group visited and reused for every later group.
				Handler2<ICartesianSeriesView, IHitItem> visitor = SeriesVisitor;
				if (visitor == null)
				{
					visitor = SeriesVisitor = new Handler2<ICartesianSeriesView, IHitItem>(CollectConnectors);
				}
				group._traverseCartesianSeriesView<IHitItem>(visitor, null);
			}

			/// <summary>
			/// Pairs each point with the next in viewport order, so n points give at most n - 1
			/// lines; a pair is skipped if either point is hidden, and a series with fewer than two
			/// points gives none.
			/// </summary>
			internal void CollectConnectors(ICartesianSeriesView seriesView, IHitItem hitItem)
			{
				List<IPointView> points = seriesView._viewportPointViews();
				for (int index = 0; index < points.Count - 1; index++)
				{
					IPointView current = points[index];
					IPointView next = points[index + 1];
					if (current._isVisible() && next._isVisible())
					{
						ILineShape connector = Owner.CreateConnector(current, next, ConnectorStyle);
						if (connector != null)
						{
							Owner._connectors.Add(connector);
						}
					}
				}
			}

			/// <summary>
			/// Draws the collected lines in the order they were added, using the renderer passed to
			/// the draw group callback.
			/// </summary>
			internal void DrawConnectors(IChartRenderer renderer)
			{
				using (List<ILineShape>.Enumerator enumerator = Owner._connectors.GetEnumerator())
				{
					while (enumerator.MoveNext())
					{
						enumerator.Current.Draw(renderer);
					}
				}
			}
		}
	}
}
