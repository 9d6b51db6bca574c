/*
 * A plain mutable holder for a two-dimensional range. It keeps four nullable bounds for X and Y,
 * and each bound is read and written through its own property and backing field.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  internal class AxisBounds : IRange2D {
    /// <summary>
    /// Each bound is nullable, so any side can stay unset. The setters store values exactly as
    /// given and do not check that a minimum lies below its maximum.
    /// </summary>
    private double? minXValue;
    private double? maxXValue;
    private double? minYValue;
    private double? maxYValue;
    public AxisBounds() {
    }
    public double? minX {
      get {
        return minXValue;
      }
      set {
        minXValue = value;
      }
    }
    public double? maxX {
      get {
        return maxXValue;
      }
      set {
        maxXValue = value;
      }
    }
    public double? minY {
      get {
        return minYValue;
      }
      set {
        minYValue = value;
      }
    }
    public double? maxY {
      get {
        return maxYValue;
      }
      set {
        maxYValue = value;
      }
    }
  }
}
