/*
 * Stores a start, control and end value, set once in the constructor because the setters are
 * private, and evaluates the segment at a parameter through ILerpable.Lerp.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class BezierCurveSegment : ILerpable
	{
		private double _start;

		private double _control;

		private double _end;

		public double Start
		{
			get
			{
				return this._start;
			}
			private set
			{
				_start = value;
			}
		}

		public double Control
		{
			get
			{
				return this._control;
			}
			private set
			{
				_control = value;
			}
		}

		public double End
		{
			get
			{
				return this._end;
			}
			private set
			{
				_end = value;
			}
		}

		public BezierCurveSegment(double a, double b, double c) : base()
		{
			Start = a;
			Control = b;
			End = c;
		}

		/// <summary>
		/// The result depends only on the three stored values and a, so the same a always gives the
		/// same value for a given segment.
		/// </summary>
		public double Lerp(double a)
		{
			return BezierMath._quadBezier(Start, Control, End, a);
		}
	}
}
