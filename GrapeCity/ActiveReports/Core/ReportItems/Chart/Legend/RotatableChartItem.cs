/*
 * Chart item with a rotatable transform and an optional rotation angle. On the first layout it
 * creates its transform info through an overridable factory. Each later layout resets that
 * transform and drops the current matrix, and _render draws only after _updateMatrix supplies a
 * new matrix. The rotate and relativeRotate setters take degrees and store radians, ignore NaN,
 * and let null clear the stored value.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal abstract class RotatableChartItem : ChartItemBase<IRotatableShape>, IAnnotationMatrix, IAnnotation, IHitTestable3, IInterfaceQueryable
  {
    private double? rotateValue;
    private double? relativeRotateValue;
    protected ITransformMatrix matrixSource;

    /// <summary>
    /// Goes through the rotate setter, so the constructor argument is also treated as degrees.
    /// </summary>
    public RotatableChartItem(double? rotate = null) => this.rotate = rotate;

    public IRotatableShape _getMatrixTransformInfo() => this.transformInfo as IRotatableShape;

    /// <summary>
    /// The transform info is created once and reused. Resetting it and clearing matrixSource means
    /// each layout pass must be followed by _updateMatrix before anything is rendered.
    /// </summary>
    protected override void LayoutContent(IChartRenderer graphics, IRenderContext info)
    {
      base.LayoutContent(graphics, info);
      if (this._getMatrixTransformInfo() != null)
      {
        this._getMatrixTransformInfo().Reset();
        this.matrixSource = null;
      }
      else
      {
        this.transformInfo = this.CreateMatrixTransformInfo();
      }
    }

    /// <summary>
    /// With no matrix set since the last layout, nothing is drawn, not even the base checks.
    /// </summary>
    public override void _render(IChartRenderer graphics, IRenderContext info)
    {
      if (this.matrixSource == null)
        return;
      base._render(graphics, info);
    }

    public double? relativeRotate
    {
      get => this.relativeRotateValue;
      // Stores the value in radians: 90 becomes 90 × π / 180 = π/2. A NaN argument returns early
      // and keeps the previous value.
      set
      {
        if (!value.HasValue)
        {
          this.relativeRotateValue = new double?();
        }
        else
        {
          if (double.IsNaN(value.Value))
            return;
          double? nullable = value;
          double num = Math.PI;
          RotatableChartItem item = this;
          double? rotate = nullable.HasValue ? new double?(nullable.GetValueOrDefault() * num) : new double?();
          double d = 180.0;
          rotate = rotate.HasValue ? new double?(rotate.GetValueOrDefault() / d) : new double?();
          item.relativeRotateValue = rotate;
        }
      }
    }

    public double? rotate
    {
      get => this.rotateValue;
      // Same conversion as relativeRotate: 180 is stored as π. NaN is ignored, and null clears the
      // angle.
      set
      {
        if (!value.HasValue)
        {
          this.rotateValue = new double?();
        }
        else
        {
          if (double.IsNaN(value.Value))
            return;
          double? nullable = value;
          double num = Math.PI;
          RotatableChartItem item = this;
          double? rotate = nullable.HasValue ? new double?(nullable.GetValueOrDefault() * num) : new double?();
          double d = 180.0;
          rotate = rotate.HasValue ? new double?(rotate.GetValueOrDefault() / d) : new double?();
          item.rotateValue = rotate;
        }
      }
    }

    /// <summary>
    /// Subclasses can override this to supply their own IRotatableShape; it is called only when no
    /// transform info exists yet.
    /// </summary>
    protected virtual IRotatableShape CreateMatrixTransformInfo() => new TransformInfo();

    public void _updateMatrix(ITransformMatrix matrix) => this.matrixSource = matrix;
  }
}
