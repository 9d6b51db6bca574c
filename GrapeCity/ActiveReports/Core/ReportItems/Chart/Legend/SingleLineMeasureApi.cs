/*
 * Measures a single line of text with the render context, through one shared static instance.
 */
using qe = GrapeCity.DataVisualization.Options;
using ps = System.Diagnostics.Debug;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Drawing;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class SingleLineMeasureApi : ISingleLineMeasureApi, IRenderApi
  {
    public static readonly  SingleLineMeasureApi _measureSingleLineStringRenderApi = new SingleLineMeasureApi();

    private string apiName;

    public SingleLineMeasureApi()
    {
      ApiName = ResourceStrings.LookupString("WYm6PuX2iVhslat8tp550WKMsQ==", 60726);
    }

    /// <summary>
    /// Null text measures 0x0. Empty text measures a looked-up string and zeroes the extent along
    /// the writing direction: height when vertical, width otherwise. The empty line keeps a line's
    /// cross size for layout.
    /// </summary>
    public ISize measureSingleLineString( IRenderContext2 context,  string text)
    {
      if (text != null == false)
        return GeometryFactory.buildSize(0, 0);
      else if (text.Length <= 0)
      {
        ISize size = context.measureString(ResourceStrings.LookupString("ylBRJSIB", 61379));
        if (context.textWritingMode == TextWritingMode.Vertical)
          size.height = 0;
        else
          size.width = 0;
        return  size;
      }
      else
        return context.measureString(text);
    }
    public string ApiName {
      get {
        return apiName;
      }
      private set {
        apiName = value;
      }
    }
  }
}
