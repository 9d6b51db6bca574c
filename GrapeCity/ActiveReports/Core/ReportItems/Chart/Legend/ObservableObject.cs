/*
 * Keeps one property-change callback, which each assignment replaces, and calls it with this
 * object and the property name when one is set.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ObservableObject : IPropertyChangeNotifier
    {
        private PropertyChangedHandler handler;

        public PropertyChangedHandler propertyChanged { set => handler = value; }

        public virtual void _onPropertyChanged(string a)
        {
            bool b;
			if (handler != null)
			{
				b = false;
			}
			else
			{
				b = true;
			}

			if (!b)
				handler(this, a);
        }
    }
}
