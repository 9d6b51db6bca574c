/*
 * Mutable pair of a label text and the rectangle it is associated with.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class SeriesBinding
  {
    private string label;
    private IRectangle source;

    public string Label
    {
      get => this.label;
      set => this.label = value;
    }

    public IRectangle Source
    {
      get => this.source;
      set => this.source = value;
    }
  }
}
