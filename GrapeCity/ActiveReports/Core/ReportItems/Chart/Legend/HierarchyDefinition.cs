/*
 * Category encoding built from one or more data fields. It carries the exclude-nulls flag, the
 * filter and the two sort definitions through its base class, plus an optional date mode. Its
 * identifier joins the field names and is computed on first use, and its label is that of the
 * first field.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class HierarchyDefinition : bqp, PlotContext, IMultiFieldDefinition, IFilteredDefinition, EncodingDefinition, IIdentifiedEncoding
    {
        public HierarchyDefinition(List<IDataFieldDefinition> dataFieldDefinitions, bool excludeNulls, IFilterDefinition? dataFilterDefinition,
            ISortOrder? dataSortDefinition, ISortOrder? sortedDataSortDefinition, DateMode? dateMode)
            : base(dataFieldDefinitions, excludeNulls, dataFilterDefinition, dataSortDefinition, sortedDataSortDefinition)
        {
            _dateMode = dateMode;
            _identifierCached = null;
        }

        private string? _identifierCached;

        public DateMode? _dateMode { get; private set; }

        /// <summary>
        /// The joined name string is computed on the first call and then reused, so later changes
        /// to the field definitions do not change the identifier. For fields A and B, it is A, then
        /// the separator, then B.
        /// </summary>
        public string _getIdentifier()
        {
            if (_identifierCached is null)
            {
                var names = _dataFieldDefinitions!.Select(df => df._getFieldName()).ToList()!;
                _identifierCached = ArrayExtensions.Join(names, $"%8ba%%12");
            }
            return _identifierCached;
        }

        public string? _getLabel() => ArrayExtensions.Get(_dataFieldDefinitions, 0)._label;
    }
}
