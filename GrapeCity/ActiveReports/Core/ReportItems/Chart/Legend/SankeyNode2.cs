/*
 * Represents one node of a Sankey chart, keeping the flows that enter and leave it and the
 * rectangle assigned during layout. _layout stores the rectangle and builds a hit-test shape,
 * which drawing and hit testing then reuse; _shape and BuildPathPoints derive their geometry from
 * the same rectangle. The node's weight is combined from the summed incoming and outgoing flow
 * weights. Its tooltip text comes from a template that is either supplied or generated from those
 * flow lists.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.DataVisualization.Core.Plot;
using GrapeCity.DataVisualization.Core.Behavior;
using GrapeCity.DataVisualization.Core;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class SankeyNode2 : SankeyNode, NodeView2, SankeyNodeView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IConditionalFormattingTarget, IRuleActionSetter, IBoundable
	{
		/// <summary>
		/// This is null until _setRectangle runs; BuildPathPoints handles that case, but _shape
		/// does not.
		/// </summary>
		private IRectangle rectangle;
		private System.Collections.Generic.List<FlowView> incomes;
		private System.Collections.Generic.List<FlowView> outcomes;

		public SankeyNode2(SankeyChartView a, ChartValue b, ElementOptions c = null) : base(a, b, c)
		{
			// Both lists start empty, and the getters hand out these same instances, so flows are
			// attached by adding to them.
			_incomes = new System.Collections.Generic.List<FlowView>();
			_outcomes = new System.Collections.Generic.List<FlowView>();
		}

		/// <summary>
		/// Nothing is drawn until _layout has created the hit-test shape; the style is applied
		/// before drawing.
		/// </summary>
		protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer a, IRenderContext qu)
		{
			if (!(hitTestShape != null))
			{
				return;
			}
			snf(hitTestShape._getStyle(), qu);
			hitTestShape.Draw(a);
		}

		protected override IShape _shape()
		{
			IRectangle a = rectangle;
			return new RotatedRectangle(a.center.x, a.center.y, a.width, a.height, EmbeddedArrays.GetDouble(0));
		}

		/// <summary>
		/// Null and NaN weights are skipped, so such flows add nothing to the sum.
		/// </summary>
		private double SumIncomeWeights()
		{
			double a = EmbeddedArrays.GetDouble(0);
			foreach (FlowView i in _incomes)
			{
				double? b = i._weight;
				if (b.HasValue)
				{
					if (!(NumberUtil.isNaN(b)))
					{
						a += (double)b;
					}
				}
			}
			return a;
		}

		private double SumOutcomeWeights()
		{
			double a = EmbeddedArrays.GetDouble(0);
			foreach (FlowView i in _outcomes)
			{
				double? b = i._weight;
				if (b.HasValue)
				{
					if (!(NumberUtil.isNaN(b)))
					{
						a += (double)b;
					}
				}
			}
			return a;
		}

		/// <summary>
		/// Corners are added in the order left-top, left-bottom, right-top, right-bottom; without a
		/// rectangle the list is empty.
		/// </summary>
		protected override System.Collections.Generic.List<IPoint2> BuildPathPoints()
		{
			System.Collections.Generic.List<IPoint2> a = new System.Collections.Generic.List<IPoint2>();
			IRectangle b = rectangle;
			if (b != null)
			{
				a.Add(GeometryFactory.buildPoint(b.left, b.top));
				a.Add(GeometryFactory.buildPoint(b.left, b.bottom));
				a.Add(GeometryFactory.buildPoint(b.right, b.top));
				a.Add(GeometryFactory.buildPoint(b.right, b.bottom));
			}
			return a;
		}

		protected override string EvaluateLabelTemplate(TooltipOption a)
		{
			// A null result here means no tooltip option was given, and evaluation is skipped.
			string b = GetLabelTemplate(a);
			if (b == null)
			{
				return null;
			}

			TemplateSyntaxEngine h = TemplateSyntaxEngine._defaultSyntaxEngine();
			ITemplateExpression c = h.parse(b);

			// Tokens are resolved against this node, and the chart's configured plugins and plugin
			// registry are passed to the engine.
			LinkTokenResolver d = new LinkTokenResolver(this, null);
			SankeyChartView i = this._sankeyPlotView();

			System.Collections.Generic.List<IPlugin> e = i._getPlotDefinition()._plotConfigOption.plugins;

			PluginRegistry f = i._getPlotDefinition()._pluginCollection;
			return h.evaluate(c, d, e, f);
		}

		private string GetLabelTemplate(TooltipOption a)
		{
			if (a != null)
			{
				if (a.template != null)
				{
					return a.template;
				}
				else
				{
					return this.BuildDefaultTemplate(_incomes, _outcomes);
				}
			}
			return null;
		}

		/// <summary>
		/// Produces one entry per incoming flow, indexed by its position, then one fixed entry
		/// between the two groups, then one entry per outgoing flow, all joined by a separator. For
		/// example, two incomes and one outcome give four entries.
		/// </summary>
		private string BuildDefaultTemplate(System.Collections.Generic.List<FlowView> a, System.Collections.Generic.List<FlowView> b)
		{
			int d;
			string f, i;
			System.Collections.Generic.List<string> c = new System.Collections.Generic.List<string>();
			for (d = 0; d < a.Count; d++)
			{
				string e = ResourceStrings.LookupString("", 57394) + ConvertHelper.toString(d) + ResourceStrings.LookupString("", 60127);
				f = ResourceStrings.LookupString("", 57394) + ConvertHelper.toString(d) + ResourceStrings.LookupString("", 60520);
				c.Add(ResourceStrings.LookupString("", 61888) + e + ResourceStrings.LookupString("", 58738) + f);
			}
			c.Add(ResourceStrings.LookupString("", 61987));
			for (int g = 0; g < b.Count; g++)
			{
				string h = ResourceStrings.LookupString("", 60611) + ConvertHelper.toString(g) + ResourceStrings.LookupString("", 60127);
				i = ResourceStrings.LookupString("", 60611) + ConvertHelper.toString(g) + ResourceStrings.LookupString("", 60520);
				c.Add(ResourceStrings.LookupString("", 61888) + h + ResourceStrings.LookupString("", 58738) + i);
			}
			return ArrayExtensions.Join(c, ResourceStrings.LookupString("", 59892));
		}

		public void _layout(IChartRenderer a, IRectangle b, IRenderContext qu)
		{
			_setRectangle(b);
			SankeyNodeOption d = _getSankeyPlotView()._getSankeyPlotDefinition()._getSankeyPlotConfigOption().node;
			// With no node option, the border radius is null.
			IBorderRadius e = d != null ? d.borderRadius : null;
			IPath f = ShapeBuilder4._buildRectangleWithBorderRadius(
				b.left,
				b.top,
				b.width,
				b.height,
				e
			);
			// If no rounded path is built, a plain rectangle shape with the same bounds and style
			// is used instead.
			if (f != null)
			{
				hitTestShape = new PathShape(
					f,
					default(GrapeCity.DataVisualization.Options.PathFillType),
					default(GrapeCity.DataVisualization.Options.LineCap),
					default(GrapeCity.DataVisualization.Options.LineJoin),
					sne(),
					null,
					null
				);
			}
			else
			{
				hitTestShape = new RectangleShape(
					b.left,
					b.top,
					b.width,
					b.height,
					sne(),
					null,
					null
				);
			}
		}

		public System.Collections.Generic.List<FlowView> _incomes
		{
			get
			{
				return incomes;
			}
			private set
			{
				incomes = value;
			}
		}

		public System.Collections.Generic.List<FlowView> _outcomes
		{
			get
			{
				return outcomes;
			}
			private set
			{
				outcomes = value;
			}
		}

		public SankeyChartView _sankeyPlotView()
		{
			return _owner as SankeyChartView;
		}

		public IRectangle _getRectangle()
		{
			return rectangle;
		}

		public void _setRectangle(IRectangle a)
		{
			rectangle = a;
			smx();
		}

		public override double _weight()
		{
			// Combines the two sums through MathHelper.huv rather than using either one alone.
			return MathHelper.huv(this.SumIncomeWeights(), this.SumOutcomeWeights());
		}

		public override int _getIndex()
		{
			// Returns the position of this node in the owning chart's node view list.
			return ArrayExtensions.indexOf<NodeView2>(_sankeyPlotView()._nodeViews, this);
		}

		public override IInterfaceQueryable queryInterface(string a)
		{
			// One specific interface key is answered by this node itself; all other keys go to the
			// base class.
			if (a == ResourceStrings.LookupString("", 61954))
			{
				return this;
			}
			return base.queryInterface(a);
		}
	}
}
