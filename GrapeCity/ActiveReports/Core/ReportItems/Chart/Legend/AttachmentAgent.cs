/*
 * Resolves named interfaces for an attached item by asking a list of proxies first and the item
 * itself last; subclasses supply the type key and the attach action.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class AttachmentAgent : IAttachmentAgent
	{
		private List<IInterfaceQueryable> proxies;

		public abstract string _type();

		public abstract void _onAttached(IOverlayView3 view);

		public AttachmentAgent()
		{
			this.proxies = new List<IInterfaceQueryable>();
		}

		public virtual bool _filter(IInterfaceQueryable item)
		{
			return true;
		}

		public IInterfaceQueryable _queryInterface(IInterfaceQueryable target, string name)
		{
			foreach (var proxy in this.proxies)
			{
				var result = proxy.queryInterface(name);

				if (result != null)
				{
					return result;
				}
			}
			return target.queryInterface(name);
		}

		public void _addProxy(IInterfaceQueryable proxy)
		{
			// Inserts at the front, so the most recently added proxy answers first when several
			// respond to the same name.
			ArrayExtensions.unshift(this.proxies, new IInterfaceQueryable[] { proxy });
		}

		public void _clearAllProxy()
		{
			this.proxies = new List<IInterfaceQueryable>();
		}
	}
}
