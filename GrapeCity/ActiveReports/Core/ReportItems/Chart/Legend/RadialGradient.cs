/*
 * Holds a radial gradient fill given by a center point, radius, focus point, focus radius and
 * color stops, with its color type set to a constant code. The constructor checks that stops exist
 * and that their offsets never decrease. When both radii equal a set constant and the last stop is
 * not transparent, it appends one extra stop. equalsWith compares the points, radii and stops of
 * another RadialGradient.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>Represents the radial gradient color class in the shape.</summary>
    internal class RadialGradient : IRadialGradient, IColor, IEqualityChecker<IColor>
    {
        private ColorType _type;
        private IPoint2 _center;
        private double _radius;
        private IPoint2 _focus;
        private double _focusRadius;
        private List<IGradientStop> _colorStops;

        public RadialGradient(IPoint2 centerPoint, double radiusValue, IPoint2 focusPoint, double focusRadiusValue, List<IGradientStop> stops)
        {
            type = (ColorType)EmbeddedArrays.GetInt(1);
            center = centerPoint;
            radius = radiusValue;
            focus = focusPoint;
            focusRadius = focusRadiusValue;
            // The check matches the linear gradient's: an empty list throws before index 0 is
            // read, and an offset smaller than the one before it throws, so 0, 0.3, 0.3 passes but
            // 0, 0.7, 0.2 fails.
            int count = stops.Count;
            if (count <= 0)
            {
                throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(24), new object[] { stops });
            }
            double previous = ArrayExtensions.Get(stops, 0).stop;
            for (int index = 1; index < count; index++)
            {
                double current = ArrayExtensions.Get(stops, index).stop;
                if (previous > current)
                {
                    throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(24), new object[] { stops });
                }
                previous = current;
            }
            // colorStops refers to the caller's list object, not a copy.
            colorStops = stops;
            // The extra stop is added only when both radii equal the same constant and the final
            // stop's color is not transparent. It is appended after validation, so its offset is
            // never checked against the last existing stop.
            if (radiusValue == EmbeddedArrays.GetDouble(0) && focusRadiusValue == EmbeddedArrays.GetDouble(0) && !ColorConverter2._isStringColorTransparent(ArrayExtensions.Get(stops, stops.Count - 1).color))
            {
                ColorStop2 extraStop;
                extraStop = new ColorStop2(ResourceStrings.LookupString("", 61842), EmbeddedArrays.GetDouble(1));
                ArrayExtensions.Append(colorStops, new IGradientStop[] { extraStop });
            }
        }
        public ColorType type { get { return _type; } private set { _type = value; } }
        public IPoint2 center { get { return _center; } private set { _center = value; } }
        public double radius { get { return _radius; } private set { _radius = value; } }
        public IPoint2 focus { get { return _focus; } private set { _focus = value; } }
        public double focusRadius { get { return _focusRadius; } private set { _focusRadius = value; } }
        public List<IGradientStop> colorStops { get { return _colorStops; } private set { _colorStops = value; } }
        /// <summary>
        /// center must be non-null because its own equalsWith is called. Radii are compared with
        /// ==, so a NaN radius never matches, not even itself.
        /// </summary>
        public bool equalsWith(IColor a) { if (a == null) { return false; } if ((object)this == (object)a) { return true; } if (a is RadialGradient) { return center.equalsWith(((RadialGradient)a).center) && focus.equalsWith(((RadialGradient)a).focus) && radius == ((RadialGradient)a).radius && focusRadius == ((RadialGradient)a).focusRadius && ColorStopComparer._colorStopArrayEqualityComparer._equalsWith(colorStops, ((RadialGradient)a).colorStops); } return false; }
    }
}
