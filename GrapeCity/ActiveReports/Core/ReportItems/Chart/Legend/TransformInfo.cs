/*
 * Mutable 2D transform state holding rotation, scale and skew on each axis, with identity defaults
 * of scale 1 and everything else 0. It supports resetting, copying, interpolating between two
 * transforms and exact comparison, and clone builds on assign. Skew has no setter, so only Reset,
 * assign and Lerp change it.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TransformInfo : IRotatableShape, ITransform2, IEqualityChecker<ITransform2>, ICloneable<ITransform2>
  {
    private double rotation;
    private double scaleX = 1.0;
    private double scaleY = 1.0;
    private double skewX;
    private double skewY;

    public TransformInfo()
    {
    }

    public virtual void Reset()
    {
      this.rotation = 0.0;
      this.scaleX = 1.0;
      this.scaleY = 1.0;
      this.skewX = 0.0;
      this.skewY = 0.0;
    }

    /// <summary>
    /// The source must be an IRotatableShape. For any other ITransform2 the as-cast yields null,
    /// and the first getter call throws.
    /// </summary>
    public virtual void assign(ITransform2 datum)
    {
      IRotatableShape shape = datum as IRotatableShape;
      this.rotation = shape._getRotation();
      this.scaleX = shape._getScaleX();
      this.scaleY = shape._getScaleY();
      this.skewX = shape._getSkewX();
      this.skewY = shape._getSkewY();
    }

    /// <summary>
    /// Each of the five components is blended on its own through
    /// ChartInterpolation.ComputeWeightedSum with the same ratio. Both inputs must be
    /// IRotatableShape for the same reason as in assign.
    /// </summary>
    public virtual void Lerp(ITransform2 ldatum, ITransform2 rdatum, double ratio)
    {
      IRotatableShape left = ldatum as IRotatableShape;
      IRotatableShape right = rdatum as IRotatableShape;
      this.rotation = ChartInterpolation.ComputeWeightedSum(new double?(left._getRotation()), new double?(right._getRotation()), ratio);
      this.scaleX = ChartInterpolation.ComputeWeightedSum(new double?(left._getScaleX()), new double?(right._getScaleX()), ratio);
      this.scaleY = ChartInterpolation.ComputeWeightedSum(new double?(left._getScaleY()), new double?(right._getScaleY()), ratio);
      this.skewX = ChartInterpolation.ComputeWeightedSum(new double?(left._getSkewX()), new double?(right._getSkewX()), ratio);
      this.skewY = ChartInterpolation.ComputeWeightedSum(new double?(left._getSkewY()), new double?(right._getSkewY()), ratio);
    }

    /// <summary>
    /// Uses exact double equality for every component, so values that differ only by rounding are
    /// treated as unequal. Any non-IRotatableShape argument, including null, gives false.
    /// </summary>
    public virtual bool equalsWith(ITransform2 other)
    {
      if (!(other is IRotatableShape shape))
        return false;
      return this.rotation == shape._getRotation() && this.scaleX == shape._getScaleX() && this.scaleY == shape._getScaleY() && this.skewX == shape._getSkewX() && this.skewY == shape._getSkewY();
    }

    public double _getRotation() => this.rotation;

    public void _setRotation(double value) => this.rotation = value;

    public double _getScaleX() => this.scaleX;

    public void _setScaleX(double value) => this.scaleX = value;

    public double _getScaleY() => this.scaleY;

    public void _setScaleY(double value) => this.scaleY = value;

    public double _getSkewX() => this.skewX;

    public double _getSkewY() => this.skewY;

    /// <summary>
    /// The copy shares no state with this instance, so later changes to either one do not affect
    /// the other.
    /// </summary>
    public virtual ITransform2 clone()
    {
      TransformInfo copy = new TransformInfo();
      copy.assign(this);
      return copy;
    }
  }
}
