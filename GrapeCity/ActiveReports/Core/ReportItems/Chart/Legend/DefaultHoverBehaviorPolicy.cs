/*
 * Supplies the fallback visual-order provider, which orders views with a VisualViewOrderComparer
 * and turns reordering on, shared through one static instance.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DefaultHoverBehaviorPolicy : IVisualOrderProvider
	{
		public IComparer2<IView> _visualViewOrderComparer { get; private set; }

		public bool _changeVisualViewOrder { get; private set; }

		public DefaultHoverBehaviorPolicy()
		{
			this._visualViewOrderComparer = new VisualViewOrderComparer();
			this._changeVisualViewOrder = true;
		}

		public static readonly DefaultHoverBehaviorPolicy _defaultPolicy = new DefaultHoverBehaviorPolicy();
	}
}
