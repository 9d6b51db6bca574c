/*
 * Keeps a 2D affine transform as six numbers that map a point to (v0*x + v2*y + v4, v1*x + v3*y +
 * v5). Every modifying call post-multiplies the current matrix in place through Multiply, so the
 * most recently added operation acts on points first. Inversion and cloning return new matrices,
 * while reset restores identity in the same list.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  internal class Matrix2D : ITransformMatrix, ICloneable<ITransformMatrix> {
    private System.Collections.Generic.List<System.Double> matrixValues;
    public Matrix2D(System.Collections.Generic.List<System.Double> a = null) {
      if(a == null) {
        this.values = new System.Collections.Generic.List<System.Double> {
          1,
          0,
          0,
          1,
          0,
          0
        };
      }
      else if(a.Count == 6) {
        this.values = ArrayExtensions.slice(a);
      }
      else {
        // Lists of any length other than six, including empty ones, are rejected.
        throw new ChartException2(ErrorCode.invalidMatrix, new object[] { a });
      }
    }
    /// <summary>
    /// Computes current × argument, with the argument in the same six-slot layout. All old entries
    /// are read first because each new entry needs old values that earlier writes would overwrite.
    /// </summary>
    private void Multiply(System.Double a, System.Double b, System.Double c, System.Double d, System.Double e, System.Double f) {
      System.Double m0 = this.values[0];
      System.Double m1 = this.values[1];
      System.Double m2 = this.values[2];
      System.Double m3 = this.values[3];
      System.Double m4 = this.values[4];
      System.Double m5 = this.values[5];
      this.values[0] = m0 * a + m2 * b;
      this.values[1] = m1 * a + m3 * b;
      this.values[2] = m0 * c + m2 * d;
      this.values[3] = m1 * c + m3 * d;
      this.values[4] = m0 * e + m2 * f + m4;
      this.values[5] = m1 * e + m3 * f + m5;
    }
    public ITransformMatrix clone() {
      // The copy gets its six values through the constructor's ArrayExtensions.slice path.
      return new Matrix2D(this.values);
    }
    public System.Collections.Generic.List<System.Double> values {
      get {
        return matrixValues;
      }
      private set {
        this.matrixValues = value;
      }
    }
    public void reset() {
      // Writes identity into the existing list, so anyone holding the list from values sees the
      // change.
      this.values[0] = 1;
      this.values[1] = 0;
      this.values[2] = 0;
      this.values[3] = 1;
      this.values[4] = 0;
      this.values[5] = 0;
    }
    public ITransformMatrix invert() {
      System.Double a = this.values[0];
      System.Double d = this.values[1];
      System.Double b = this.values[2];
      System.Double e = this.values[3];
      System.Double c = this.values[4];
      System.Double f = this.values[5];
      // Only the linear 2x2 part decides invertibility; an exactly zero determinant, as after
      // scale(0), returns null instead of a matrix.
      System.Double determinant = a * e - d * b;
      if(determinant == 0) {
        return null;
      }
      determinant = 1 / determinant;
      var y = new System.Collections.Generic.List<System.Double>();
      y.Add(e * determinant);
      y.Add(-d * determinant);
      y.Add(-b * determinant);
      y.Add(a * determinant);
      // These give the inverse's translation; for [1,0,0,1,10,5] they come to -10 and -5.
      y.Add((b * f - e * c) * determinant);
      y.Add((d * c - a * f) * determinant);
      return new Matrix2D(y);
    }
    public void transform(ITransformMatrix a) {
      // A null matrix leaves this one unchanged.
      if(a != null) {
        var b = a.values;
        this.Multiply(b[0], b[1], b[2], b[3], b[4], b[5]);
      }
    }
    public void translate(System.Double a, System.Double? b = default(System.Double?)) {
      // A missing y offset falls back to 0. NaN in either value throws ChartErrorException, unlike
      // Skew and shear, which ignore NaN.
      System.Double c = HashHelper._toNonNullNumber(b, 0);
      if(System.Double.IsNaN(a) || System.Double.IsNaN(c)) {
        throw new ChartErrorException(ErrorCode.invalidMatrix, new object[] { a, b });
      }
      this.Multiply(1, 0, 0, 1, a, c);
    }
    public void rotate(System.Double a, IPoint2 b = null) {
      if(System.Double.IsNaN(a)) {
        throw new ChartErrorException(ErrorCode.invalidMatrix, new object[] { a });
      }
      // The translation terms equal translate(x,y)·rotate·translate(-x,-y), so point b, or the
      // origin when b is null, stays fixed.
      System.Double x = b == null ? 0 : b.x;
      System.Double y = b == null ? 0 : b.y;
      System.Double cos = MathHelper.cos(a);
      System.Double sin = MathHelper.sin(a);
      this.Multiply(cos, sin, -sin, cos, (1 - cos) * x + y * sin, (1 - cos) * y - x * sin);
    }
    public void scale(System.Double a, System.Double? b = default(System.Double?)) {
      // A missing y factor means uniform scaling. After translate(10, 5), scale(2) gives
      // [2,0,0,2,10,5], so (1,1) maps to (12,7): it is scaled first, then translated.
      System.Double c = HashHelper._toNonNullNumber(b, a);
      if(System.Double.IsNaN(a) || System.Double.IsNaN(c)) {
        throw new ChartErrorException(ErrorCode.invalidMatrix, new object[] { a, b });
      }
      this.Multiply(a, 0, 0, c, 0, 0);
    }
    public void Skew(System.Double a, System.Double b) {
      if((System.Double.IsNaN(a) || System.Double.IsNaN(b)) == false) {
        // tan(b) goes into v1, tilting y by x, and tan(a) goes into v2, tilting x by y; NaN input
        // skips the call silently.
        this.Multiply(1, MathHelper.tan(b), MathHelper.tan(a), 1, 0, 0);
      }
    }
    public void skewX(System.Double a) {
      this.Skew(a, 0);
    }
    public void skewY(System.Double a) {
      this.Skew(0, a);
    }
    public void shear(System.Double a, System.Double b) {
      if((System.Double.IsNaN(a) || System.Double.IsNaN(b)) == false) {
        // Uses the same slots as Skew but with raw factors instead of tangents.
        this.Multiply(1, b, a, 1, 0, 0);
      }
    }
    public IPoint2 transformPoint(System.Double a, System.Double b, IPoint2 c = null) {
      // A supplied point is overwritten and returned; otherwise a new one is built.
      if(c == null) {
        c = GeometryFactory.buildPoint(0, 0);
      }
      c.x = this.values[0] * a + this.values[2] * b + this.values[4];
      c.y = this.values[1] * a + this.values[3] * b + this.values[5];
      return c;
    }
  }
}
