/*
 * Orders chart views by state, comparing hover status first and using float status only to break
 * ties.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class VisualViewOrderComparer : IComparer2<IView>
	{
		/// <summary>
		/// Example: if a is hovered and b is not, the result is 1. If both are hovered and only a
		/// is floated, it is also 1. If neither flag is set on either view, it is 0.
		/// </summary>
		public double _compare(IView a, IView b)
		{
			int res = 0;

			res = _compareHoverStatus(a, b);
			if (res != 0) return res;

			res = _compareFloatStatus(a, b);

			return res;
		}

		private int _compareHoverStatus(IView a, IView b)
		{
			if (this._isHover(a))
			{
				if (this._isHover(b))
					return 0;
				else
					return 1;
			}
			else if (this._isHover(b))
				return -1;
			else
				return 0;
		}

		private int _compareFloatStatus(IView a, IView b)
		{
			if (this._isFloated(a))
			{
				if (this._isFloated(b))
					return 0;
				else
					return 1;
			}
			else if (this._isFloated(b))
				return -1;
			else
				return 0;
		}

		/// <summary>
		/// Views that do not implement IHoverable count as not hovered, and views that are not
		/// IPointView2 count as not floated.
		/// </summary>
		private bool _isHover(IView a)
		{
			if (a is IHoverable)
				return (a as IHoverable)._isHover();
			else
				return false;
		}

		private bool _isFloated(IView a)
		{
			if (a is IPointView2)
				return (a as IPointView2)._floated;
			else
				return false;
		}
	}
}
