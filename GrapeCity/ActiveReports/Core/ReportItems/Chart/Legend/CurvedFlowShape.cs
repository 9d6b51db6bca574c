/*
 * Draws a Sankey flow that leaves its source node and turns downward instead of reaching a target
 * node, so its geometry uses only the start point, the curve width and a drop-off width.
 * ResetLayoutData first runs the base reset and then sets the drop-off width from the source node
 * rectangle's width. Drawing, hit testing and adorner computation each return early until all
 * three values are set, and drawing and hit testing rebuild the same outline with _buildPath on
 * every call. The adorner points mark a plain rectangle from the start point across the drop-off
 * width, not the curved outline.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CurvedFlowShape : SankeyFlowBase, IDropOffFlowView, IFlowShapeView, IShapeDrawer, IStyleProvider
	{
		/// <summary>
		/// Stays null until ResetLayoutData runs, so the shape draws and hit-tests nothing before
		/// layout.
		/// </summary>
		private double? dropOffWidth;

		#region Constructors
		/// <summary>
		/// The target node is passed as null, and none of the geometry here reads the end point.
		/// </summary>
		public CurvedFlowShape(SankeyChartView owner, SankeyFlowData data, NodeView2 source) : base(owner, data, source, null)
		{
		}
        #endregion  // Constructors

        #region Strong Overrides
		protected override IPointStyleBuilder CreateColorBuilder()
		{
			return new SankeyPaletteBuilder<CurvedFlowShape>(false);
		}

        #endregion  // Strong Overrides

        #region Methods
		public double? _getDropOffWidth()
		{
			return this.dropOffWidth;
		}

		/// <summary>
		/// Unlike the base check, the end point is not required, but the drop-off width is.
		/// </summary>
		protected override bool HasValidGeometry()
		{
			if (this.startPoint == null || this.curveWidth == null || this.dropOffWidth == null)
			{
				return false;
			}

			return true;
		}

		public override void _drawShape(IChartRenderer canvas, IRenderContext stylesheet)
		{
			if (!this.HasValidGeometry())
			{
				return;
			}

			canvas.beginTransform();
			StyleBuilder._clearStyle(canvas);
			StyleBuilder._applyStyle(canvas, this._getStyle(stylesheet));
			// Both .Value calls succeed here because HasValidGeometry has confirmed that both
			// values are set.
			canvas.drawPath(
				this._buildPath(this._getStart(), this._getCurveWidth().Value, this._getDropOffWidth().Value),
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
			double width = this._getCurveWidth().Value;
			double dropOff = this._getDropOffWidth().Value;
			// Corners in clockwise order from top-left. With start (10,50), width 20 and drop-off
			// 8 they are (10,40), (18,40), (18,60) and (10,60).
			IPoint2 i1 = GeometryFactory.buildPoint(start.x, start.y - width / 2);
			IPoint2 o2 = GeometryFactory.buildPoint(start.x + dropOff, start.y - width / 2);
			IPoint2 o1 = GeometryFactory.buildPoint(start.x + dropOff, start.y + width / 2);
			IPoint2 i2 = GeometryFactory.buildPoint(start.x, start.y + width / 2);
			List<IPoint2> ret = new List<IPoint2>();
			ArrayExtensions.Append(ret, new[] { i1 });
			ArrayExtensions.Append(ret, new[] { o2 });
			ArrayExtensions.Append(ret, new[] { o1 });
			ArrayExtensions.Append(ret, new[] { i2 });
			return ret;
		}

		protected override void ResetLayoutData(IChartRenderer canvas, IRenderContext stylesheet)
		{
			base.ResetLayoutData(canvas, stylesheet);
			// Runs after the base reset so the adorner locations are cleared first. The drop-off
			// width grows with the width of the source node's rectangle.
			this.dropOffWidth = this._source._getRectangle().width / EmbeddedArrays.GetDouble(32);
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

			// Fields are read directly; the .Value calls succeed because HasValidGeometry passed
			// above.
			var path = this._buildPath(this.startPoint, this.curveWidth.Value, this.dropOffWidth.Value);
			var left = GeometryHelper2._getAppropriateHitestPaddingBy(this._getStyle(new RenderState()).strokeWidth);

			// On a miss this returns null rather than deferring to the base hit test as
			// SankeyFlowBase does.
			if (!PathContainment._contain(path, svgPoint.x, svgPoint.y) && !PathContainment._containStroke(path, left, svgPoint.x, svgPoint.y))
			{
				return null;
			}

			IHitTestResult hitestTarget = new ChartPointElement(svgPoint, this, this, ElementType.DATA_POINT, null);

			// Return the hit test only if it passes the filter.
			if (predicate != null && !predicate.predicate(hitestTarget))
			{
				return null;
			}

			return hitestTarget;
		}

		/// <summary>
		/// Outline with start (10,50), width 20 and drop-off 8: move to (10,40), arc with radius 8
		/// and sweep flag 1 to (18,48), line down to (18,60), line to (14,68) below the band, line
		/// back to (10,60), then close up to (10,40).
		/// </summary>
		private IPath _buildPath(IPoint2 start, double width, double dropOffWidth)
		{
			IPathCommandBuilder builder = PathCommandBuilder._defaultPathCommandBuilder;
			List<IPathCommand> commands = new List<IPathCommand>();

			ArrayExtensions.Append(commands, new[] {
				builder._buildMoveToPathCommand(start.x, start.y - width / 2, false, 0, 0) });
			ArrayExtensions.Append(commands, new[] {
				builder._buildSvgArcToPathCommand(dropOffWidth, dropOffWidth, 0,
					0, 1, start.x + dropOffWidth, start.y - width / 2 + dropOffWidth, false, 0, 0) });
			ArrayExtensions.Append(commands, new[] {
				builder._buildLineToPathCommand(start.x + dropOffWidth, start.y + width / 2, false, 0, 0) });
			ArrayExtensions.Append(commands, new[] {
				builder._buildLineToPathCommand(start.x + dropOffWidth / 2, start.y + width / 2 + dropOffWidth, false, 0, 0) });
			ArrayExtensions.Append(commands, new[] {
				builder._buildLineToPathCommand(start.x, start.y + width / 2, false, 0, 0) });
			ArrayExtensions.Append(commands, new[] {
				builder._buildClosePathCommand() });

			return PathBuilder2._defaultPathBuilder._buildPath(commands);
		}
        #endregion  // Methods
	}
}
