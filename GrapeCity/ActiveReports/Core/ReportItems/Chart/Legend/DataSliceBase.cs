/*
 * Base class holding the IDataSlice passed to the constructor; subclasses can read it but cannot
 * replace it afterwards.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal abstract class DataSliceBase
  {
    public IDataSlice _dataSlices {  get; private set; }

    public DataSliceBase(IDataSlice dataSlices)
    {
        this._dataSlices = dataSlices;
    }
  }
}
