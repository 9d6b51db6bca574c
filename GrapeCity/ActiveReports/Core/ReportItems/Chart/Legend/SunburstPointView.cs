/*
 * Holds the geometry of one sunburst segment as its own copy, for animation and comparison.
 * SunburstPointView copies the centre, outer and inner radius, start angle and sweep from a
 * DataPointView, and exposes them through getters and setters. _assign can overwrite them from any
 * ISunburstPointState, and equalsWith compares them value by value with an IArcSectorModel.
 * AngleUtility folds an angle into a single non-negative range.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SunburstPointView : PointSeriesBase<DataPointView>, ISunburstPointState, IPointArrayCache, IAnimationCache, IEqualityChecker<IAnimationCache>
    {
        private IPoint2 _center;
        private double _radius;
        private double _innerRadius;
        private double _startAngle;
        private double _sweepAngle;

        public SunburstPointView(DataPointView model)
            : base(model)
        {
            // Both here and in _setCenter a clone is stored, not the caller's point instance.
            _center = model._getCenter().clone();
            _radius = model._getRadius();
            _innerRadius = model._getInnerRadius();
            _startAngle = model._getStartAngle();
            _sweepAngle = model._getSweepAngle();
        }

        public IPoint2 _getCenter()
        {
            return _center;
        }

        public void _setCenter(IPoint2 value)
        {
            _center = value.clone();
        }

        public double _getRadius()
        {
            return _radius;
        }

        public void _setRadius(double value)
        {
            _radius = value;
        }

        public double _getInnerRadius()
        {
            return _innerRadius;
        }

        public void _setInnerRadius(double value)
        {
            _innerRadius = value;
        }

        public double _getStartAngle()
        {
            return _startAngle;
        }

        public void _setStartAngle(double value)
        {
            _startAngle = value;
        }

        public double _getSweepAngle()
        {
            return _sweepAngle;
        }

        public void _setSweepAngle(double value)
        {
            _sweepAngle = value;
        }

        /// <summary>
        /// Values are taken only from an ISunburstPointState; for any other source nothing changes,
        /// and the base _assign is not called.
        /// </summary>
        public override void _assign(IAnimationCache copyable)
        {
            if (copyable is ISunburstPointState internalViewModel)
            {
                _setInnerRadius(internalViewModel._getInnerRadius());
                _setCenter(internalViewModel._getCenter());
                _setRadius(internalViewModel._getRadius());
                _setStartAngle(internalViewModel._getStartAngle());
                _setSweepAngle(internalViewModel._getSweepAngle());
            }
        }

        /// <summary>
        /// Against an IArcSectorModel, the result is true only when the centre and all four numbers
        /// match under the shared comparers; any other type goes to the base comparison.
        /// </summary>
        public override bool equalsWith(IAnimationCache other)
        {
            if (other is IArcSectorModel internalModel)
            {
                if (PointComparers._pointEqualityComparer._equalsWith(_center, internalModel._getCenter())
                    && NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(_radius, internalModel._getRadius())
                    && NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(_innerRadius, internalModel._getInnerRadius())
                    && NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(_startAngle, internalModel._getStartAngle()))
                {
                    return NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(_sweepAngle, internalModel._getSweepAngle());
                }
                return false;
            }
            return base.equalsWith(other);
        }
    }

    /// <summary>
    /// Provide a set of common utility methods for sunburst plot view.
    /// </summary>
    internal class AngleUtility
    {
        /// <summary>
        /// Calculate minimal equivalent angle of specified one.
        /// </summary>
        public static double NormalizeAngle(double angle)
        {
            // The angle is shifted by one constant, reduced modulo another, and shifted back.
            // Because C# % keeps the sign of the dividend, the result can still be negative, and
            // it is then raised by one modulus.
            var a = (angle + EmbeddedArrays.GetDouble(19)) % EmbeddedArrays.GetDouble(18) - EmbeddedArrays.GetDouble(19);
            if (a < 0)
            {
                a += EmbeddedArrays.GetDouble(18);
            }
            return a;
        }
    }
}
