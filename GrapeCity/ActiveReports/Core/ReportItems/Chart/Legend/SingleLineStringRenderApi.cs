/*
 * Draws one line of text at a point through a shared static instance. The clip and transform go
 * straight to drawString instead of opening a group.
 */
using qe = GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Drawing;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class SingleLineStringRenderApi : ISingleLineStringRenderApi, IRenderApi
  {
    public static readonly  SingleLineStringRenderApi _drawSingleLineStringRenderApi = new SingleLineStringRenderApi();

    private string apiName;

    public SingleLineStringRenderApi()
    {
      ApiName = ResourceStrings.LookupString("WYm6PuX2iVhslat8tp550focCg==", 60224);
    }

    /// <summary>
    /// Null or empty text draws nothing, so callers can pass either without checking first.
    /// </summary>
    public void drawSingleLineString( IRenderContext2 context,  string text,  double x,  double y,  IRegion clip = null,  ITransformMatrix transform = null)
    {
      if (text != null && HashHelper._isNullOrEmptyString(text) == false)
        context.drawString(text, x, y, clip, transform);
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
