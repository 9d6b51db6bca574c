/*
 * Serves as the abstract base for legend shapes. Subclasses must supply the type name, equality,
 * cloning and point containment. The base gives fixed default answers for stroke hit testing and
 * intersection, plus queryInterface lookup by name.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class ShapeBase3 : IShape, IInterfaceQueryable, IEqualityChecker<IShape>, ICloneable<IShape>, IStrokeHitTest, IHitTestable3
	{
		public abstract string ShapeTypeName { get; }
		public abstract bool equalsWith(IShape shape);
		public abstract IShape clone();
		public abstract bool _contains(double x, double y);
		public virtual bool _containsInStroke(IPoint2 point)
		{
			return EmbeddedArrays.GetInt(0) != 0;
		}
		public virtual bool _intersectsWith(IShape shape)
		{
			return EmbeddedArrays.GetInt(0) != 0;
		}
		/// <summary>
		/// Ignores its argument and always returns VectorFactory._buildZeroVector().
		/// </summary>
		protected Vector2D GetZeroVector(Vector2D vector)
		{
			return VectorFactory._buildZeroVector();
		}
		/// <summary>
		/// Resolves only "IShape" and "IStrokeable" to this instance and returns null for any other
		/// name. Subclasses that override it should fall back to this method, as ArcShape2 does.
		/// </summary>
		public virtual IInterfaceQueryable queryInterface(string name)
		{
			if (name == "IShape" || name == "IStrokeable")
			{
				return this;
			}
			return null;
		}
	}
}
