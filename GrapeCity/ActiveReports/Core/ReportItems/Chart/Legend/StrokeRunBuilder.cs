/*
 * Splits an ordered list of styled points into runs of consecutive points that share one stroke
 * style (colour, opacity, width and dash array), and builds each run through the injected item
 * factory. Adjacent runs share their boundary point, so the pieces join without gaps.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class StrokeRunBuilder<T0, T1, T2>: RunBuilderBase<T0, T1, T2>, IRunBuilder, IRunBuilderLegacy, IPointsTraversal where T0 : ICurveSeriesShape where T1 : IStyledPoint where T2 : IPointLayoutB
	{
		private ItemFactory<T1, T2> itemFactory;

		public StrokeRunBuilder (T0 a, List<T1> b, ItemFactory<T1, T2> c)
			: base (a, b)
		{
			itemFactory = c;
		}

		protected override List<T2> BuildCurveSegments (List<T1> a)
		{
			int e;
			IStyle2 g;
			T2 h;
			int i;
			IStyle2 m;
			T2 n;

			List<T2> b = new List<T2> ();
			int c = a.Count;
			List<IStyle2> d = ArrayExtensions.Map<IStyle2, T1> (a, point => point._getStyle1 ());
			// Styles are compared from index 1 onward, so point 0 always joins the first run. For
			// example, with styles A,A,B,B: at i=1, A differs from B, so points 0..1 become a run
			// with style A and e=1; at i=2, B equals B; finally, points 1..3 form the last run
			// with style B.
			for (e = 0, i = 1; i < c - 1; i += 1) {
				IStyle2 j = ArrayExtensions.Get<IStyle2> (d, i);
				IStyle2 k = ArrayExtensions.Get<IStyle2> (d, i + 1);
				if (HasSameStyle (k, j)) {
					continue;
				}
				List<T1> l = ArrayExtensions.slice<T1> (a, e, i + 1);
				m = j;
				n = CreateRun (l, m);
				ArrayExtensions.Append<T2> (b, n);
				e = i;
			}
			// The remaining tail always forms a final run styled by the last point.
			List<T1> f = ArrayExtensions.slice<T1> (a, e);
			g = ArrayExtensions.Get<IStyle2> (d, c - 1);
			h = CreateRun (f, g);
			ArrayExtensions.Append<T2> (b, h);
			return b;
		}

		protected T2 CreateRun (List<T1> a, IStyle2 b)
		{
			return itemFactory.Invoke (this, a, b);
		}

        protected virtual bool HasSameStyle(IStyle2 a, IStyle2 b)
        {
			if (a == null && b == null) {
				return true;
			}
			// A null style matches only a style with no stroke settings at all.
			if (b == null) {
				return a.stroke == null && !a.strokeOpacity.HasValue && !a.strokeWidth.HasValue && a.strokeDasharray == null;
			}
			if (a == null) {
				return b.stroke == null && !b.strokeOpacity.HasValue && !b.strokeWidth.HasValue && b.strokeDasharray == null;
			}
			if (!AreStrokesEqual (a.stroke, b.stroke)) {
				return false;
			}
			// With nullable comparison, two unset values count as equal and an unset value differs
			// from a set one.
			if (a.strokeOpacity != b.strokeOpacity || a.strokeWidth != b.strokeWidth) {
				return false;
			}
			return a.strokeDasharray == b.strokeDasharray;
        }

		protected bool AreStrokesEqual (IColor a, IColor b)
		{
			if (a == null && b == null) {
				return true;
			}
			if (a == null || b == null) {
				return false;
			}
			return a.equalsWith (b);
		}
	}
}
