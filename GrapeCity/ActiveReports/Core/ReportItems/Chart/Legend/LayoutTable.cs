/*
 * Holds the result of a legend layout: the list of column blocks and the list of legend rows.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    internal class LayoutTable
    {
        private List<ColumnBlock> colsValue;
        private List<LegendRow> rowsValue;

        public List<ColumnBlock> cols
        {
            get
            {
                return this.colsValue;
            }
            set
            {
                this.colsValue = value;
            }
        }

        public List<LegendRow> rows
        {
            get
            {
                return this.rowsValue;
            }
            set
            {
                this.rowsValue = value;
            }
        }
    }
}
