/*
 * Draws a rectangular outline for a connector and hit-tests against that same outline, using the
 * placement that the ConnectorLine base computes. UpdateSize runs after base layout and enlarges
 * the positioned shape by the stroke width. RenderContent and _contains then inset the rectangle
 * by the same stroke-derived amounts. Drawing goes through matrixSource. Hit testing first maps
 * the point back through the inverse of matrixSource, so both work in the shape's untransformed
 * space.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ConnectorFrame : ConnectorLine
	{
		public ConnectorFrame(double? width = null, double? height = null, double? relativeRotate = null) : base(width, height, relativeRotate)
		{
		}

		/// <summary>
		/// Takes the stroke width from the annotation style, falling back to a stored default when
		/// the style leaves it unset.
		/// </summary>
		protected virtual double GetStrokeWidth()
		{
			double? strokeWidth = _annotationStyle().strokeWidth;
			if (strokeWidth == null)
			{
				return EmbeddedArrays.GetDouble(0);
			}
			return strokeWidth.Value;
		}

		/// <summary>
		/// Replaces the base sizing so the shape grows by the full stroke width in each dimension,
		/// leaving room for the outline's thickness.
		/// </summary>
		protected override void UpdateSize(IChartRenderer renderer)
		{
			IPositionedShape shape = _getMatrixTransformInfo() as IPositionedShape;
			double num = GetStrokeWidth();
			shape._setWidth(base.width + num);
			shape._setHeight(base.height + num);
		}

		protected override void RenderContent(IChartRenderer renderer, IRenderContext context)
		{
			IPositionedShape shape = _getMatrixTransformInfo() as IPositionedShape;
			// Nothing is drawn before an attachment has set a connection point, or while the shape
			// has zero width or height.
			if (shape._getConnectionPoint() == null || shape._getWidth() == EmbeddedArrays.GetDouble(0) || shape._getHeight() == EmbeddedArrays.GetDouble(0))
			{
				return;
			}
			double num = GetStrokeWidth();
			// Offsets the origin by the stroke width divided by a stored constant and shrinks the
			// size by the full stroke width; _contains repeats these exact numbers so hits match
			// the drawn outline.
			renderer.drawRect(shape._getLeft() + num / EmbeddedArrays.GetDouble(24), shape._getTop() + num / EmbeddedArrays.GetDouble(24), shape._getWidth() - num, shape._getHeight() - num, null, matrixSource);
		}

		public override bool _contains(double x, double y)
		{
			double num = 0.0;
			IPoint2 point = GeometryFactory.buildPoint(x, y);
			if (matrixSource != null)
			{
				// Maps the query point into untransformed shape space, where the rectangle below
				// is defined; without a matrixSource the point is used as given.
				TransformHelper._transformPoint(matrixSource.invert(), point, point);
			}
			IPositionedShape shape = _getMatrixTransformInfo() as IPositionedShape;
			// Without a connection point, or with zero width or height, the result is the stored
			// flag and no geometry is tested.
			if (shape._getConnectionPoint() == null || shape._getWidth() == EmbeddedArrays.GetDouble(0))
			{
				return EmbeddedArrays.GetInt(0) != 0;
			}
			if (shape._getHeight() == EmbeddedArrays.GetDouble(0))
			{
				return EmbeddedArrays.GetInt(0) != 0;
			}
			num = GetStrokeWidth();
			return GeometryFactory.buildRectangle(shape._getLeft() + num / EmbeddedArrays.GetDouble(24), shape._getTop() + num / EmbeddedArrays.GetDouble(24), shape._getWidth() - num, shape._getHeight() - num).contains(point);
		}
	}
}
