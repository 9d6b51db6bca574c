/*
 * Exposes an axis's label views as label models through ILabelsProvider, keeping the given list
 * and converting it to ILabelModel items with ArrayExtensions.asArray on each labels call.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LabelCollection : ILabelsProvider, IInterfaceQueryable
    {
        private readonly List<IAxisLabelView> labelViews;

        public LabelCollection(List<IAxisLabelView> labelViews) : base()
        {
            this.labelViews = labelViews;
        }
        
        public List<ILabelModel> labels()
        {
            return ArrayExtensions.asArray<ILabelModel>(this.labelViews);
        }
        
        public IInterfaceQueryable queryInterface(string name)
        {
            return null;
        }
    }
}
