/*
 * Holds four control values for a one-dimensional cubic Bezier and, as an ILerpable, evaluates it
 * at a parameter t through BezierMath._cubicBezier. The setters are private and only the
 * constructor calls them, so the curve cannot change after it is built.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CubicBezier : ILerpable
	{
		double _control1;
		double _control2;
		double _control3;
		double _control4;
		public double Control1
		{
			get
			{
				return _control1;
			}
			private set
			{
				_control1 = value;
			}
		}
		public double Control2
		{
			get
			{
				return _control2;
			}
			private set
			{
				_control2 = value;
			}
		}
		public double Control3
		{
			get
			{
				return _control3;
			}
			private set
			{
				_control3 = value;
			}
		}
		public double Control4
		{
			get
			{
				return _control4;
			}
			private set
			{
				_control4 = value;
			}
		}
		public CubicBezier(double control1, double control2, double control3, double control4)
		{
			Control1 = control1;
			Control2 = control2;
			Control3 = control3;
			Control4 = control4;
		}
		/// <summary>
		/// t = 0 returns Control1 and t = 1 returns Control4. Values in between come from nested
		/// linear interpolation.
		/// </summary>
		public double Lerp(double t)
		{
			return BezierMath._cubicBezier(Control1, Control2, Control3, Control4, t);
		}
	}
}
