/*
 * Builds triangle legend symbols. createSymbol places the apex at the top centre of the box and a
 * base edge spanning the box's full width. It merges the caller's style onto a base style,
 * optionally rotates the shape about the box centre, and wraps the result in a TriangleSymbol.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System;
	using System.Collections.Generic;
	using System.Linq;

	using GrapeCity.DataVisualization.Scripting;
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Drawing;
	using GrapeCity.DataVisualization.Chart.Components;
	using GrapeCity.DataVisualization.Chart.Components.Shapes;
	using GrapeCity.DataVisualization.Chart.Geometry;
	using GrapeCity.DataVisualization.Chart.Geometry.Styles;
	using GrapeCity.Rdl.Compiler.Expressions;
	using GrapeCity.Rdl.Nodes;
	using ea = GrapeCity.DataVisualization.Chart;
	using ov = GrapeCity.DataVisualization.Chart.Components.Shapes;

	/// <summary>
	/// Symbol definition for the triangle symbol.
	/// </summary>
	internal class TriangleSymbolDefinition : ISymbolDefinition
	{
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
		public TriangleSymbolDefinition() : base()
		{
			Type = ResourceStrings.LookupString("ITriangleSymbolDefinition", 60829);
		}

		/// <summary>
		/// Build symbol
		/// </summary>
		public ISymbol createSymbol(IRectangle box, IStyle2 symbolStyle, double? rotation = default(double?), ea::SymbolLayout? symbolLayout = default(ea::SymbolLayout?))
		{
			var points = new List<IPoint2>();
			// The base sits below the top by half the box width divided by this ratio, so the
			// triangle's height follows box.width, not box.height.
			var heightRatio = EmbeddedArrays.GetDouble(67);

			// 2.Construct path element.
			var start = GeometryFactory.buildPoint(box.left + box.width / 2.0, box.top);
			// Example: a box at left 0, top 10, width 20 puts the apex at (10, 10) and both base
			// corners at y = 10 / heightRatio + 10.
			var left = GeometryFactory.buildPoint(box.left, box.width / 2.0 / heightRatio + box.top);
			// The right corner reuses the left corner's y, so the base is horizontal before any
			// rotation.
			var right = GeometryFactory.buildPoint(box.right, left.y);
			ArrayExtensions.Append(points, new IPoint2[] { start }); ArrayExtensions.Append(points, new IPoint2[] { left }); ArrayExtensions.Append(points, new IPoint2[] { right });
			var triangle = new PolygonShape3(points);

			// This base style differs from the plus symbol's only in the fifth argument, which is
			// 1 here and 2 there. symbolStyle is layered on top afterwards.
			IStyle2 style = StyleBuilder._buildStyle(default(double?), null, default(double?), null, 1, null, default(bool?));
			StyleBuilder._applyAllStyle(style, symbolStyle);

			var trans = default(ITransformMatrix);
			// rotate
			if (rotation.HasValue)
			{
				// Uses the same degree-to-radian rotation about box.center as the plus symbol.
				// With no rotation, trans stays null.
				trans = new Matrix2D(null);
				trans.rotate(rotation.Value * MathHelper.PI / 180.0, box.center);
			}

			return new TriangleSymbol(triangle, style, trans, box);
		}
	}
}
