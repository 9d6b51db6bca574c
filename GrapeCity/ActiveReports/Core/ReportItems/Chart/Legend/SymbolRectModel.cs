/*
 * Records a chart point's symbol definition and a clone of its bounding rectangle, both taken from
 * an IChartPointView, so animation can copy and compare legend symbols.
 */
using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class SymbolRectModel : PointsBase<IChartPointView>, ISymbolRectModel, IChartElement, IPointArrayCache, IAnimationCache, IEqualityChecker<IAnimationCache>
	{
		private ISymbolDefinition symbolDef;
		private IRectangle rect;
		public SymbolRectModel(IChartPointView a) : base(a)
		{
			SetSymbolDef(a._getSymbolDef());
			SetRect(a._getRect());
		}
		private void SetSymbolDef(ISymbolDefinition a)
		{
			symbolDef = a;
		}
		private void SetRect(IRectangle a)
		{
			// A null rectangle leaves the current rect as it was; a non-null one is cloned.
			if (a != null)
			{
				rect = a.clone();
				return;
			}
		}
		public ISymbolDefinition _getSymbolDef()
		{
			return symbolDef;
		}
		public IRectangle _getRect()
		{
			return rect;
		}
		public override void _assign(IAnimationCache a)
		{
			// Input that is not an ISymbolRectModel changes nothing, including the base data.
			if (a is ISymbolRectModel)
			{
				ISymbolRectModel b = a as ISymbolRectModel;
				SetRect(b._getRect());
				SetSymbolDef(b._getSymbolDef());
				base._assign(a);
			}
		}
		public override bool equalsWith(IAnimationCache a)
		{
			if (a is ISymbolRectModel)
			{
				ISymbolRectModel b = a as ISymbolRectModel;
				if (base.equalsWith(a))
				{
					// Symbol definitions count as equal when their Type strings match. The
					// rectangles are compared only after the base check and this match succeed.
					if (StringEqualityComparer._stringEqualityComparer._equalsWith(symbolDef.Type, b._getSymbolDef().Type))
					{
						return RectangleComparers._rectangleEqualityComparer._equalsWith(rect, b._getRect());
					}
					return false;
				}
				return false;
			}
			return false;
		}
	}
}
