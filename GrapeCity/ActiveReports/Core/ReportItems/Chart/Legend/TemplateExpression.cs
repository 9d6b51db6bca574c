/*
 * Pairs the original template text with the ordered segments parsed from it. The list is set only
 * by the constructor, and evaluation joins the segments in list order.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TemplateExpression : ParsedExpression, ITemplateExpression, IExpressionSyntax
  {
    private List<ITemplateSegment> segmentList;

    public TemplateExpression(string text, List<ITemplateSegment> segments)
      : base(text)
    {
      this.segments = segments;
    }

    public List<ITemplateSegment> segments
    {
      get
      {
        return this.segmentList;
      }
      private set
      {
        this.segmentList = value;
      }
    }
  }
}
