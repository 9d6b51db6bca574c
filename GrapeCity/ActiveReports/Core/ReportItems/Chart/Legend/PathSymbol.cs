/*
 * Builds a legend symbol shape from a stored path. The constructor keeps the given path, or one
 * from the default path builder when it is null. createSymbol layers the caller's style over a
 * default style and measures the path's bounds. Unless a non-default layout is given, it shrinks
 * the box to the path's aspect ratio. It then builds a translate, rotate and scale transform that
 * maps the path bounds onto that box, and returns a nonzero-filled shape.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System;

	using GrapeCity.DataVisualization.Scripting;
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Drawing;
	using GrapeCity.DataVisualization.Chart.Components;
	using GrapeCity.DataVisualization.Chart.Components.Shapes;
	using GrapeCity.DataVisualization.Chart.Geometry;
	using GrapeCity.DataVisualization.Chart.Geometry.Paths;
	using GrapeCity.DataVisualization.Chart.Geometry.Styles;
	using GrapeCity.DataVisualization.Options;
	using GrapeCity.Rdl.Compiler.Expressions;
	using GrapeCity.Rdl.Nodes;
	using ea = GrapeCity.DataVisualization.Chart;
	using ov = GrapeCity.DataVisualization.Chart.Components.Shapes;

	/// <summary>
	/// Symbol definition for path based symbols.
	/// </summary>
	internal class PathSymbol : ISymbolDefinition
	{
		private readonly IPath symbolPath;

		/// <summary>
		/// Type property
		/// </summary>
		public string Type
		{
			get
			{
				return this.typeValue;
			}
			private set
			{
				this.typeValue = value;
			}
		}
		private string typeValue;

		/// <summary>
		/// Construction
		/// </summary>
		public PathSymbol(string type, IPath path)
		{
			Type = type;
			// A null path is replaced here, so createSymbol never measures a null path reference.
			symbolPath = path != null ? path : PathBuilder2._defaultPathBuilder._buildPath(null);
		}

		/// <summary>
		/// Create symbol instance with style.
		/// </summary>
		public ISymbol createSymbol(IRectangle box, IStyle2 symbolStyle, double? rotation = default(double?), ea::SymbolLayout? symbolLayout = default(ea::SymbolLayout?))
		{
			IStyle2 style = default(IStyle2);
			IRectangle nullSymbolPathRectangle = default(IRectangle);
			ITransformMatrix optionalTransform;
			double? defaultSymbolSize = default(double?);

			// 1.Set SymbolShape default style;
			{
				// The default style is built first and symbolStyle is applied onto it afterwards,
				// so the caller's settings are layered over the defaults.
				style = StyleBuilder._buildStyle(defaultSymbolSize, null, default(double?), null, 1, null, false);
				StyleBuilder._applyAllStyle(style, symbolStyle);
			}

			// 2.Measure the symbol path.
			{
				nullSymbolPathRectangle = PathBoundsBuilder._defaultPathBoundRectangleBuilder._buildPathBoundRectangle(symbolPath);
			}

			// 3.adjustRatio
			{
				// Only a missing or default-valued layout keeps the path's proportions; any other
				// layout leaves the box as given, so the path is stretched to fill it.
				if (!symbolLayout.HasValue || symbolLayout.Value == default(ea::SymbolLayout))
				{
					box = AdjustRatio(box, nullSymbolPathRectangle);
				}
				optionalTransform = BuildTransform(nullSymbolPathRectangle, box, rotation);
			}

			// 4.construct the symbol instance.
			return new ShapeResult(symbolPath, style, optionalTransform, box, PathFillType.Nonzero);
		}

		private ITransformMatrix BuildTransform(IRectangle source, IRectangle target, double? rotation)
		{
			// A zero source dimension scales by 1 to avoid dividing by zero; for example, a source
			// width of 10 and a target width of 20 give scaleX 2.
			var scaleX = source.width == 0 ? 1 : target.width / source.width;
			var scaleY = source.height == 0 ? 1 : target.height / source.height;

			var transform = new Matrix2D(null);

			// 1.just translate.
			transform.translate(target.center.x - source.center.x, target.center.y - source.center.y);

			if (rotation.HasValue)
			{
				// The rotation is given in degrees and converted to radians, pivoting on the
				// path's own centre.
				transform.rotate(rotation.Value * MathHelper.PI / 180.0, source.center);
			}

			// Scaling about the source centre leaves the centre, already translated onto the
			// target centre, in place.
			TransformHelper._scaleAt(transform, scaleX, scaleY, source.center);

			return transform;
		}

		private IRectangle AdjustRatio(IRectangle box, IRectangle pathRectangle)
		{
			var target = pathRectangle;
			var ortho = box;

			// may be no path defined.
			if (target.width == 0 || target.height == 0)
			{
				// A flat or empty path has no usable aspect ratio, so the box is returned
				// unchanged.
				return ortho;
			}

			var aspect = target.width / target.height;

			// calculate adjust box
			double width;
			double height;
			double dx;
			double dy;
			// The box is fitted to the path's aspect ratio; for example, a 20x20 box with aspect 2
			// gives width 20 and height 10.
			if (ortho.width / aspect <= ortho.height)
			{
				width = ortho.width;
				height = width / aspect;
			}
			else
			{
				height = ortho.height;
				width = ortho.height * aspect;
			}

			double widthDelta = ortho.width - width;
			if (widthDelta > 0)
			{
				dx = ortho.left + widthDelta / 2.0;
			}
			else
			{
				dx = ortho.left;
			}

			double heightDelta = ortho.height - height;
			// The spare height is split evenly; in the 20x20 example heightDelta is 10, so dy is
			// top + 5 and the symbol sits vertically centred.
			if (heightDelta > 0)
			{
				dy = ortho.top + heightDelta / 2.0;
			}
			else
			{
				dy = ortho.top;
			}

			return GeometryFactory.buildRectangle(dx, dy, width, height);
		}
	}
}
