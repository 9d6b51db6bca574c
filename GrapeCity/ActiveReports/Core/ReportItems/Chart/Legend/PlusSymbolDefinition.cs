/*
 * Supplies the plus legend symbol. PlusSymbolDefinitionBuilder is named "plus" and hands out
 * PlusSymbolDefinition objects, whose createSymbol turns a layout box and a style into a
 * PlusSymbol. The symbol is two segments crossing at the box centre. Each segment reaches out from
 * the centre by the box size times a ratio taken from EmbeddedArrays, and the whole cross can be
 * rotated about that centre. The builder answers queryInterface with itself for two identifiers
 * and with null for any other.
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
	using GrapeCity.DataVisualization.Infrastructure;

	/// <summary>
	/// Symbol definition for the plus symbol.
	/// </summary>
	internal class PlusSymbolDefinition : ISymbolDefinition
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
		public PlusSymbolDefinition()
		{
			// Type is read from ResourceStrings once, at construction. Its setter is private, so
			// it never changes afterwards.
			Type = ResourceStrings.LookupString("", 59648);
		}

		/// <summary>
		/// Build plus symbol
		/// </summary>
		public ISymbol createSymbol(IRectangle box, IStyle2 symbolStyle, double? rotation = default(double?), ea::SymbolLayout? symbolLayout = default(ea::SymbolLayout?))
		{
			// One ratio scales both arms. The vertical half-length is box.height times the ratio
			// and the horizontal half-length is box.width times it, so a non-square box gives arms
			// of unequal length.
			var armRatio = EmbeddedArrays.GetDouble(27);

			// Builds a base style and then layers symbolStyle over it. This must happen before the
			// polylines are built, because they take style.strokeWidth from the merged result.
			IStyle2 style = StyleBuilder._buildStyle(default(double?), null, default(double?), null, 2, null, default(bool?));
			StyleBuilder._applyAllStyle(style, symbolStyle);

			var verticalPoints = new List<IPoint2>();
			ArrayExtensions.Append(verticalPoints, new IPoint2[] { GeometryFactory.buildPoint(box.center.x, box.center.y - box.height * armRatio) });
			ArrayExtensions.Append(verticalPoints, new IPoint2[] { GeometryFactory.buildPoint(box.center.x, box.center.y + box.height * armRatio) });
			var verticalLine = new PolylineShape(verticalPoints, style.strokeWidth);

			var horizontalPoints = new List<IPoint2>();
			ArrayExtensions.Append(horizontalPoints, new IPoint2[] { GeometryFactory.buildPoint(box.center.x - box.width * armRatio, box.center.y) });
			ArrayExtensions.Append(horizontalPoints, new IPoint2[] { GeometryFactory.buildPoint(box.center.x + box.width * armRatio, box.center.y) });
			var horizontalLine = new PolylineShape(horizontalPoints, style.strokeWidth);

			// rotate
			ITransformMatrix transform = null;
			// Without a rotation the transform stays null. A rotation is given in degrees and
			// converted to radians here, so 90 becomes PI/2. The turn is about box.center, which
			// keeps the cross centred in the box.
			if (rotation.HasValue)
			{
				transform = new Matrix2D(null);
				transform.rotate(rotation.Value * MathHelper.PI / 180.0, box.center);
			}

			// The vertical line is passed first, so it becomes plusLine1 and the horizontal line
			// becomes plusLine2.
			return new PlusSymbol(verticalLine, horizontalLine, style, transform, box);
		}
	}

	/// <summary>
	/// Builder of the plus symbol definition.
	/// </summary>
	internal class PlusSymbolDefinitionBuilder : ISymbolDefinitionBuilder, IInterfaceQueryable, IPluginInfo
	{
		/// <summary>
		/// instance
		/// </summary>
		public static readonly PlusSymbolDefinitionBuilder _plusSymbolDefinitionBuilder = new PlusSymbolDefinitionBuilder();
		
		/// <summary>
		/// Construction
		/// </summary>
		public PlusSymbolDefinitionBuilder()
		{
			// The name and type the builder reports, with priority fixed at zero. Their setters
			// are private, so none of these changes after construction.
			name = "plus";
			type = ResourceStrings.LookupString("IPlusSymbolDefinition", 61328);
			priority = (double)0;
		}

		/// <summary>
		/// Build symbol definition.
		/// </summary>
		public ISymbolDefinition buildSymbolDefinition()
		{
			// Each call returns a new definition, so callers never share a definition object.
			return new PlusSymbolDefinition();
		}

		/// <summary>
		/// name property
		/// </summary>
		public string name
		{
			get
			{
				return this.nameValue;
			}
			private set
			{
				this.nameValue = value;
			}
		}
		private string nameValue;

		/// <summary>
		/// type property
		/// </summary>
		public string type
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
		/// priority property
		/// </summary>
		public double priority
		{
			get
			{
				return this.priorityValue;
			}
			private set
			{
				this.priorityValue = value;
			}
		}
		private double priorityValue;

		// implements IInterfaceQueryable
		public IInterfaceQueryable queryInterface (string iid)
		{
			// Returns this builder when iid matches either of the two identifiers looked up from
			// ResourceStrings. Any other identifier yields null.
			if (iid == ResourceStrings.LookupString("", 59908) || iid == ResourceStrings.LookupString("ISymbolDefinition", 63194))
			{
				return this as IInterfaceQueryable;
			}
			return null;
		}
	}
}
