/*
 * Base view for one Sankey flow band between a source node and a target node. Layout code sets the
 * start point, end point and curve width through the setters, and each drawing, hit-test and
 * adorner call checks HasValidGeometry first and then rebuilds the band from those fields. The
 * band has a cubic Bézier top edge from start to end, a straight edge down at the end and a
 * mirrored Bézier bottom edge back. Subclasses override the validity check, drawing, hit testing
 * and layout reset to reshape the flow.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class SankeyFlowBase : FlowPointViewBase, FlowView, IShapeView, IFlowShapeView, IShapeDrawer, IStyleProvider
    {
		/// <summary>
		/// Protected so subclasses read the geometry directly; each field stays null until its
		/// setter is called.
		/// </summary>
		protected IPoint2 startPoint;
		protected IPoint2 endPoint;
		protected double? curveWidth;
		private NodeView2 sourceNode;
		private NodeView2 targetNode;

        #region Constructors
		public SankeyFlowBase(SankeyChartView owner, SankeyFlowData data, NodeView2 source, NodeView2 target) : base(owner, data)
		{
			// The private setters mean the nodes are fixed at construction; the target may be
			// null, as CurvedFlowShape passes.
			this._source = source;
			this._target = target;
		}
        #endregion  // Constructors

        #region Properties
		public NodeView2 _source
		{
			get { return this.sourceNode; }
			private set { this.sourceNode = value; }
		}

		public NodeView2 _target
		{
			get { return this.targetNode; }
			private set { this.targetNode = value; }
		}

		public SankeyChartView _sankeyPlotView()
		{
			return this._owner as SankeyChartView;
		}

		public IShapeDrawer _getGraphicsShape()
		{
			// Returning this makes _drawShapeByGraphicsShape call the virtual _drawShape, so a
			// subclass override is the one that draws.
			return this;
		}

		public IPoint2 _getStart()
		{
			return this.startPoint;
		}

		public IPoint2 _getEnd()
		{
			return this.endPoint;
		}

		public double? _getCurveWidth()
		{
			return this.curveWidth;
		}

		public void _setStart(IPoint2 value)
		{
			this.startPoint = value;
		}

		public void _setEnd(IPoint2 value)
		{
			this.endPoint = value;
		}

		/// <summary>
		/// Takes a non-nullable double, so the width cannot be cleared back to null through this
		/// setter.
		/// </summary>
		public void _setCurveWidth(double value)
		{
			this.curveWidth = value;
		}
        #endregion  // Properties

        #region Methods
		protected virtual bool HasValidGeometry()
		{
			if (this.startPoint == null || this.endPoint == null || this.curveWidth == null)
			{
				return false;
			}

			return true;
		}

		public IStyle2 _getStyle(IRenderContext stylesheet)
		{
			return this._calculateStyle(stylesheet);
		}

		public virtual void _drawShape(IChartRenderer canvas, IRenderContext stylesheet)
		{
			if (!this.HasValidGeometry())
			{
				return;
			}

			// The transform brackets the style changes, and clearing before applying keeps earlier
			// canvas styles from mixing into this flow.
			canvas.beginTransform();
			StyleBuilder._clearStyle(canvas);
			StyleBuilder._applyStyle(canvas, this._getStyle(stylesheet));
			IPath path = this._buildPath(this._getStart(), this._getEnd(), this._getCurveWidth().Value);
			canvas.drawPath(
				path,
				PathFillType.NONZERO, LineCap.BUTT, LineJoin.MITER, null, null);
			canvas.restoreTransform();
		}

		protected override List<IPoint2> CreateAdornerLocations()
		{
			if (!this.HasValidGeometry())
			{
				return new List<IPoint2>();
			}

			IPoint2 start = this._getStart();
			IPoint2 end = this._getEnd();
			double cw = (double)this._getCurveWidth();

			// Order is start top, start bottom, end top, end bottom. With start (0,50), end
			// (100,80) and width 10 this gives (0,45), (0,55), (100,75) and (100,85).
			return new List<IPoint2>()
			{
				GeometryFactory.buildPoint(start.x, start.y - cw / 2),
				GeometryFactory.buildPoint(start.x, start.y + cw / 2),
				GeometryFactory.buildPoint(end.x, end.y - cw / 2),
				GeometryFactory.buildPoint(end.x, end.y + cw / 2)
			};
		}

		protected override void ResetLayoutData(IChartRenderer canvas, IRenderContext stylesheet)
		{
			// Only clears adorner locations; subclasses call this first and then add their own
			// layout values.
			this.ResetAdornerLocations();
		}

		protected override void _drawShapeByGraphicsShape(IChartRenderer canvas, IRenderContext stylesheet)
		{
			this._getGraphicsShape()._drawShape(canvas, stylesheet);
		}

		/// <summary>
		/// HitTest checks whether point is located within SankeyFlowView
		/// </summary>
		/// <param name="svgPoint">Point in root svg element coordinates.</param>
		/// <param name="zLevel">ZLevel of hit-test.</param>
		/// <param name="predicate">Hittest tests are filtered with this function.</param>
		public override IHitTestResult _hitTest(IPoint2 svgPoint, int zLevel, IPredicate<IHitTestResult> predicate)
		{
			if (this._zLevel != zLevel)
			{
				return null;
			}

			if (!this.HasValidGeometry())
			{
				return null;
			}

			var path = this._buildPath(this.startPoint, this.endPoint, this.curveWidth.Value);
			// Hit padding comes from the stroke width resolved against a new RenderState, not the
			// caller's context.
			var left = GeometryHelper2._getAppropriateHitestPaddingBy(this._getStyle(new RenderState()).strokeWidth);

			// A point counts as a hit if it lies inside the filled band or within the padded
			// stroke.
			if (!PathContainment._contain(path, svgPoint.x, svgPoint.y) && !PathContainment._containStroke(path, left, svgPoint.x, svgPoint.y))
			{
				// A miss on the band defers to the base hit test instead of returning null.
				return base._hitTest(svgPoint, zLevel, predicate);
			}

			IHitTestResult hitestTarget = new ChartPointElement(svgPoint, this, this, ElementType.DATA_POINT, null);

			// Return the hit test only if it passes the filter.
			if (predicate != null && !predicate.predicate(hitestTarget))
			{
				return null;
			}

			return hitestTarget;
		}

        #endregion  // Methods

        #region Interface Property Implementations
		/// <inheritdoc/>
		public override SankeyPlotView _getSankeyPlotView()
		{
			return this._sankeyPlotView();
		}

		/// <inheritdoc/>
		public override SankeyNodeView _getSourceNodeView()
		{
			return this._source;
		}

		/// <inheritdoc/>
		public override SankeyNodeView _getTargetNodeView()
		{
			return this._target;
		}

		/// <inheritdoc/>
		public override int _getIndex()
		{
			return ArrayExtensions.indexOf<FlowView>(this._sankeyPlotView()._flowViews, this);
		}

		/// <inheritdoc/>
		public override IShape _shape()
		{
			// There is no IShape; rendering goes through _drawShape instead.
			return null;
		}

        #endregion  // Interface Property Implementations

        #region queryInterface
		public override IInterfaceQueryable queryInterface(string interfaceName)
		{
			// For this one interface name the view answers with itself; every other name goes to
			// the base class.
			if (interfaceName == "fhw")
			{
				return this;
			}

			return base.queryInterface(interfaceName);
		}
        #endregion  // queryInterface

        #region Privates
		/// <summary>
		/// Both Bézier control points sit at the horizontal midpoint and share y with their nearest
		/// end, so the edges leave and arrive horizontally. With start (0,40), end (100,80) and
		/// width 10: move to (0,35), curve via (50,35) and (50,75) to (100,75), line to (100,85),
		/// curve via (50,85) and (50,45) to (0,45), then close.
		/// </summary>
		private IPath _buildPath(IPoint2 start, IPoint2 end, double width)
		{
			IPathCommandBuilder builder = PathCommandBuilder._defaultPathCommandBuilder;
			List<IPathCommand> commands = new List<IPathCommand>();

			ArrayExtensions.Append(commands, new[] {
				builder._buildMoveToPathCommand(start.x, start.y - width / 2, false, 0, 0) });
			ArrayExtensions.Append(commands, new[] {
				builder._buildCurveToPathCommand((start.x + end.x) / 2, start.y - width / 2,
					(start.x + end.x) / 2, end.y - width / 2,
					end.x, end.y - width / 2, false, 0, 0) });
			ArrayExtensions.Append(commands, new[] {
				builder._buildLineToPathCommand(end.x, end.y + width / 2, false, 0, 0) });
			ArrayExtensions.Append(commands, new[] {
				builder._buildCurveToPathCommand((end.x + start.x) / 2, end.y + width / 2,
					(end.x + start.x) / 2, start.y + width / 2,
					start.x, start.y + width / 2, false, 0, 0) });
			ArrayExtensions.Append(commands, new[] {
				builder._buildClosePathCommand() });

			return PathBuilder2._defaultPathBuilder._buildPath(commands);
		}
        #endregion  // Privates
	}
}
