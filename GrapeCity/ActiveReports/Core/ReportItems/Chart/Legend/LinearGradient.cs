/*
 * Holds a linear gradient fill: gradient units, start and end coordinates, an optional angle and a
 * list of color stops, all set through private setters. The constructor rejects an empty stop list
 * or one whose offsets decrease, throwing ChartException2. _fromDegree and _cloneWithColorStops
 * both build through that constructor, so every instance has passed the check. equalsWith compares
 * units, coordinates and stops, but not the angle.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>Represents the linear gradient color class in the shape.</summary>
    internal class LinearGradient : ILinearGradient, IColor, IEqualityChecker<IColor>
    {
        private ColorType _type;
        double _degree;
        GradientUnits _gradientUnits;
        double _startX;
        double _startY;
        double _endX;
        double _endY;
        List<IGradientStop> _colorStops;

        /// <summary>
        /// Builds a gradient from an angle: GradientPositions._degree2position turns the angle into
        /// a list of positions, four entries of which become the start and end coordinates, while
        /// the angle itself is stored in degree.
        /// </summary>
        public static ILinearGradient _fromDegree(double angle, List<IGradientStop> stops)
        {
            List<double> positions;
            positions = GradientPositions._degree2position(angle);
            return new LinearGradient((GradientUnits)EmbeddedArrays.GetInt(0), ArrayExtensions.Get(positions, EmbeddedArrays.GetInt(0)), ArrayExtensions.Get(positions, EmbeddedArrays.GetInt(1)), ArrayExtensions.Get(positions, EmbeddedArrays.GetInt(2)), ArrayExtensions.Get(positions, EmbeddedArrays.GetInt(14)), stops, angle);
        }
        /// <summary>
        /// Copies units, coordinates and angle from source and uses the new stops instead; the
        /// constructor checks the new list again, so out-of-order stops throw here too.
        /// </summary>
        public static LinearGradient _cloneWithColorStops(LinearGradient source, List<IGradientStop> stops)
        {
            return new LinearGradient(source.gradientUnits, source.StartX, source.StartY, source.EndX, source.EndY, stops, source.degree);
        }
        public ColorType type { get { return _type; } }
        public double degree { get { return _degree; } private set { _degree = value; } }
        public GradientUnits gradientUnits { get { return _gradientUnits; } private set { _gradientUnits = value; } }
        public double StartX { get { return _startX; } private set { _startX = value; } }
        public double StartY { get { return _startY; } private set { _startY = value; } }
        public double EndX { get { return _endX; } private set { _endX = value; } }
        public double EndY { get { return _endY; } private set { _endY = value; } }
        public List<IGradientStop> colorStops { get { return _colorStops; } private set { _colorStops = value; } }
        /// <param name="units">gradient units</param>
        /// <param name="startX">argument x1</param>
        /// <param name="startY">argument y1</param>
        /// <param name="endX">argument x2</param>
        /// <param name="endY">argument y2</param>
        /// <param name="stops">color stops</param>
        /// <param name="angle">degree</param>
        public LinearGradient(GradientUnits units, double startX, double startY, double endX, double endY, List<IGradientStop> stops, double angle = double.NaN)
        {
            // angle defaults to NaN when the gradient is given only by coordinates; it is stored
            // but plays no part in equalsWith.
            gradientUnits = units;
            StartX = startX;
            StartY = startY;
            EndX = endX;
            EndY = endY;
            degree = angle;
            // The empty list is rejected before index 0 is read; a null list fails on Count.
            int count = stops.Count;
            if (count <= 0)
            {
                throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(24), new object[] { stops });
            }
            // Offsets must never decrease: 0, 0.5, 0.5, 1 passes, while 0, 0.6, 0.4 throws when
            // index 2 is compared with 0.6. Equal neighbours are allowed because only previous >
            // current fails.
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
            // The caller's list object itself is kept, not a copy, and only after it has passed
            // validation.
            colorStops = stops;
        }
        /// <summary>
        /// Only another LinearGradient can be equal. Coordinates go through the shared number
        /// comparer and stops through the stop-list comparer, so two gradients built from different
        /// angles but with the same coordinates and stops compare equal.
        /// </summary>
        public bool equalsWith(IColor a) { if (a == null) { return false; } if ((object)this == (object)a) { return true; } if (a is LinearGradient) { return gradientUnits == ((LinearGradient)a).gradientUnits && NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(StartX, ((LinearGradient)a).StartX) && NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(StartY, ((LinearGradient)a).StartY) && NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(EndX, ((LinearGradient)a).EndX) && NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(EndY, ((LinearGradient)a).EndY) && ColorStopComparer._colorStopArrayEqualityComparer._equalsWith(colorStops, ((LinearGradient)a).colorStops); } return false; }
    }
}
