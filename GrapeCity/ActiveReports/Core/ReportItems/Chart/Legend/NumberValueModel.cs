/*
 * Keeps a chart point's nullable numeric value alongside the base point data, taken from a
 * ChartPointView when it is built. _assign and equalsWith act only on INumberValueModel input.
 * _assign copies the base data and then the number. Equality needs both the base check and a
 * nullable-double match on the number.
 */
using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class NumberValueModel : PointsBase<ChartPointView>, INumberValueModel, IChartElement, IPointArrayCache, IAnimationCache, IEqualityChecker<IAnimationCache>
	{
		private System.Nullable<double> number;
		public NumberValueModel(ChartPointView a) : base(a)
		{
			number = a._getNumber();
		}
		public System.Nullable<double> _getNumber()
		{
			return number;
		}
		public override void _assign(IAnimationCache a)
		{
			INumberValueModel b;
			if (a is INumberValueModel)
			{
				b = a as INumberValueModel;
				base._assign(a);
				number = b._getNumber();
			}
		}
		public override bool equalsWith(IAnimationCache a)
		{
			if (a is INumberValueModel)
			{
				INumberValueModel b = a as INumberValueModel;
				if (base.equalsWith(a))
				{
					return NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(number, b._getNumber());
				}
				return false;
			}
			return false;
		}
	}
}
