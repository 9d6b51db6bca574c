/*
 * Named schema that maps field names to data fields: a field is stored and fetched by name, and
 * the field names can be listed. IChartDefinition, ILayoutDefinition and IPlotAreaDefinition look
 * schemas up by name.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IDataSchema : IEqualityChecker<IDataSchema>
    {
        // property
        string _name { get; }

        // method
        void _setDataField(string name, IDataField dataColumn);
        IDataField _getDataField(string name);
        List<string> _getFieldNames();
    }
}
