/*
 * Label view that reads the point's bounding rectangle and text colour from the point, with a
 * fallback for each when it is missing.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using GrapeCity.DataVisualization.Rendering;
  using GrapeCity.DataVisualization.Utilities;

  internal abstract class PointLabelView<TPoint, TLabel> : DataLabelViewBase2<TPoint, TLabel> where TPoint : IPointView where TLabel : DataLabelModel
  {
    public PointLabelView(TPoint point, ITextContent content, TLabel label)
        : base(point, content, label)
    {
    }

    protected IRectangle GetPointBoundingRectangle()
    {
      IRectangle rect = this.nqj._getBoundingRectangle();

      // Null becomes an empty rectangle, so callers always receive a rectangle object.
      if (rect == null)
      {
        return EmptyRectangleFactory._buildEmptyRectangle();
      }

      return rect;
    }

    protected override IColor GetTextFormat()
    {
      IColor color = this.nqj._getLegendColor();
      
      // With no legend colour, the cartesian series colour is returned as it is.
      if (color == null)
      {
        color = this.nqj._getCartesianSeriesView()._getSeriesColor();
      }

      return color;
    }
  }
}
