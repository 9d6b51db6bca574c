/*
 * Applies series style to an axis view, given the grouped axis views and a default plot setting.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISeriesStyleApplier : IInterfaceQueryable
    {
        void apply(IAxisView model, List<IAxisView> groupedModelCollection, IPlugin plotDefaultSetting);
    }
}
