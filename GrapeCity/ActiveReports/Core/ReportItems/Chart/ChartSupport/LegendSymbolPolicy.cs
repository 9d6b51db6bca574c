/*
 * Works out the legend symbol size from a zn option, starting from 20 by 20.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Utility;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class LegendSymbolPolicy : ILegendSymbolPolicy
    {
        private readonly zn __symbolOption;
		
	    public LegendSymbolPolicy(zn symbolOption)
	    {
		    this.__symbolOption = symbolOption;
	    }

        public eex _calculateSymbolSize()
        {
            // Each dimension is replaced only when the option sets it, and a null option keeps 20
            // by 20; for height 10 and no width the result is 20 wide by 10 high.
            eex size = eek.buildSize(20, 20);
            if (this.__symbolOption != null)
            {
                if (this.__symbolOption.height.HasValue)
                {
                    size.height = this.__symbolOption.height.Value;
                }
                if (this.__symbolOption.width.HasValue)
                {
                    size.width = this.__symbolOption.width.Value;
                }
            }
            return size;
        }
    }
}
