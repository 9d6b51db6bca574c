/*
 * Legend encoding that holds a list of data field definitions. It passes an empty label and no
 * sort order or format to EncodingBase, so the field list is the only state it adds.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataFieldsEncoding : EncodingBase, HierarchicalLegendEncoding, ILabeledEncoding, EncodingDefinition, IMultiFieldEncoding
    {
        public List<IDataFieldDefinition> _dataFieldDefinitions { get; private set; }

        public DataFieldsEncoding(List<IDataFieldDefinition> dataFieldDefinitions)
            : base(string.Empty, null, null)
        {
            _dataFieldDefinitions = dataFieldDefinitions;
        }
    }
}
