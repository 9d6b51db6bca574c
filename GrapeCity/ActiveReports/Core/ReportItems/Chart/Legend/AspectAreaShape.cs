/*
 * Turns a chart series into one path segment per pair of neighbouring points, inserting extra
 * points placed by radius and angle around a given center. The constructor stores the center and
 * then calls BuildSegments. BuildSegments reads the base class's _originXs/_originYs, _type and
 * Stepped, and fills SegmentXs/SegmentYs with one list per pair and FlatXs/FlatYs with all
 * segments joined into a single run. Which extra points are inserted depends on the _type string
 * combined with Stepped. Distance, Angle, NormalizeAngle, PolarX and PolarY convert between plane
 * coordinates and radius/angle about the center.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AspectAreaShape : SegmentedSeriesData
    {
        /// <summary>
        /// Center of the polar frame: every radius and angle computed in BuildSegments is measured
        /// from (_centerX, _centerY).
        /// </summary>
        private readonly double _centerX;

        private readonly double _centerY;

        public AspectAreaShape(List<double> xs, List<double> ys, string type, bool stepped, double centerX, double centerY) : base(xs, ys, type, stepped)
        {
            this._centerX = centerX;
            this._centerY = centerY;
            // Must run after both center fields are assigned, because every polar conversion in
            // BuildSegments reads them.
            this.BuildSegments();
        }

        protected override void _init()
        {
        }

        /// <summary>
        /// Only the first matching branch runs, and each branch returns when done. If the point
        /// count is large enough but no _type/Stepped combination matches, no segments are added.
        /// </summary>
        private void BuildSegments()
        {
            // The loop bounds below rely on this count, since each step reads both index and index
            // + EmbeddedArrays.GetInt(1) from both origin lists.
            double count = MathHelper.hux(this._originXs.Count, this._originYs.Count);
            // With too few points there is nothing to pair. The whole series becomes a single
            // segment, and the flat lists are assigned the origin lists themselves rather than
            // built up point by point.
            if (count < EmbeddedArrays.GetDouble(24))
            {
                ArrayExtensions.Append<List<double>>(this.SegmentXs, this._originXs);
                ArrayExtensions.Append<List<double>>(this.SegmentYs, this._originYs);
                this.FlatXs = this._originXs;
                this.FlatYs = this._originYs;
                return;
            }

            // Point lookup uses one of two type strings, with the roles swapped by Stepped. Here
            // the inserted point sits on the start point's direction from the center, at the end
            // point's distance.
            if ((this.Stepped && this._type == ResourceStrings.LookupString("", 61209)) || (!this.Stepped && this._type == ResourceStrings.LookupString("", 61757)))
            {
                // Each step builds a segment from the point at index to the point at index +
                // EmbeddedArrays.GetInt(1). Stopping before count minus the offset keeps that
                // second read inside the lists.
                for (int index = EmbeddedArrays.GetInt(0); index < count - EmbeddedArrays.GetDouble(1); index += EmbeddedArrays.GetInt(1))
                {
                    // Radius comes from the end point, while the angle comes from the start point
                    // and is normalized with center PI. PolarX/PolarY then turn that pair into the
                    // middle point of a three-point segment.
                    double radius = this.Distance(ArrayExtensions.Get<double>(this._originXs, index + EmbeddedArrays.GetInt(1)), ArrayExtensions.Get<double>(this._originYs, index + EmbeddedArrays.GetInt(1)), this._centerX, this._centerY);
                    double angle = this.NormalizeAngle(this.Angle(ArrayExtensions.Get<double>(this._originXs, index), ArrayExtensions.Get<double>(this._originYs, index), this._centerX, this._centerY), MathHelper.PI);
                    double controlX = this.PolarX(radius, angle, this._centerX, this._centerY);
                    double controlY = this.PolarY(radius, angle, this._centerX, this._centerY);
                    List<double> segmentX = new List<double>(), segmentY = new List<double>();
                    ArrayExtensions.Append<double>(segmentX, ArrayExtensions.Get<double>(this._originXs, index));
                    ArrayExtensions.Append<double>(segmentX, controlX);
                    ArrayExtensions.Append<double>(segmentX, ArrayExtensions.Get<double>(this._originXs, index + EmbeddedArrays.GetInt(1)));

                    ArrayExtensions.Append<double>(segmentY, ArrayExtensions.Get<double>(this._originYs, index));
                    ArrayExtensions.Append<double>(segmentY, controlY);
                    ArrayExtensions.Append<double>(segmentY, ArrayExtensions.Get<double>(this._originYs, index + EmbeddedArrays.GetInt(1)));

                    ArrayExtensions.Append<List<double>>(this.SegmentXs, segmentX);
                    ArrayExtensions.Append<List<double>>(this.SegmentYs, segmentY);
                    // Consecutive segments share a point: the previous segment ended at
                    // origin[index], which this one starts with. Only the segment at index 0 is
                    // appended whole; later ones are sliced so their leading entries are not
                    // repeated in the flat run.
                    if (!(index == 0))
                    {
                        ArrayExtensions.Append<double>(this.FlatXs, ArrayExtensions.toArray<double>(ArrayExtensions.slice<double>(segmentX, EmbeddedArrays.GetInt(1))));
                        ArrayExtensions.Append<double>(this.FlatYs, ArrayExtensions.toArray<double>(ArrayExtensions.slice<double>(segmentY, EmbeddedArrays.GetInt(1))));
                    }
                    else
                    {
                        ArrayExtensions.Append<double>(this.FlatXs, ArrayExtensions.toArray<double>(segmentX));
                        ArrayExtensions.Append<double>(this.FlatYs, ArrayExtensions.toArray<double>(segmentY));
                    }
                }
                return;
            }

            // This is the mirror of the branch above, used for the opposite type/Stepped pairing.
            // Here the inserted point lies on the end point's direction, at the start point's
            // distance.
            if ((this.Stepped && this._type == ResourceStrings.LookupString("", 61757)) || (!this.Stepped && this._type == ResourceStrings.LookupString("", 61209)))
            {
                for (int index = EmbeddedArrays.GetInt(0); index < count - EmbeddedArrays.GetDouble(1); index += EmbeddedArrays.GetInt(1))
                {
                    // Radius comes from the start point and angle from the end point, the reverse
                    // of the first branch.
                    double radius = this.Distance(ArrayExtensions.Get<double>(this._originXs, index), ArrayExtensions.Get<double>(this._originYs, index), this._centerX, this._centerY);
                    double angle = this.NormalizeAngle(this.Angle(ArrayExtensions.Get<double>(this._originXs, index + EmbeddedArrays.GetInt(1)), ArrayExtensions.Get<double>(this._originYs, index + EmbeddedArrays.GetInt(1)), this._centerX, this._centerY), MathHelper.PI);
                    double controlX = this.PolarX(radius, angle, this._centerX, this._centerY);
                    double controlY = this.PolarY(radius, angle, this._centerX, this._centerY);
                    List<double> segmentX = new List<double>(), segmentY = new List<double>();
                    ArrayExtensions.Append<double>(segmentX, ArrayExtensions.Get<double>(this._originXs, index));
                    ArrayExtensions.Append<double>(segmentX, controlX);
                    ArrayExtensions.Append<double>(segmentX, ArrayExtensions.Get<double>(this._originXs, index + EmbeddedArrays.GetInt(1)));

                    ArrayExtensions.Append<double>(segmentY, ArrayExtensions.Get<double>(this._originYs, index));
                    ArrayExtensions.Append<double>(segmentY, controlY);
                    ArrayExtensions.Append<double>(segmentY, ArrayExtensions.Get<double>(this._originYs, index + EmbeddedArrays.GetInt(1)));

                    ArrayExtensions.Append<List<double>>(this.SegmentXs, segmentX);
                    ArrayExtensions.Append<List<double>>(this.SegmentYs, segmentY);
                    if (!(index == 0))
                    {
                        ArrayExtensions.Append<double>(this.FlatXs, ArrayExtensions.toArray<double>(ArrayExtensions.slice<double>(segmentX, EmbeddedArrays.GetInt(1))));
                        ArrayExtensions.Append<double>(this.FlatYs, ArrayExtensions.toArray<double>(ArrayExtensions.slice<double>(segmentY, EmbeddedArrays.GetInt(1))));
                    }
                    else
                    {
                        ArrayExtensions.Append<double>(this.FlatXs, ArrayExtensions.toArray<double>(segmentX));
                        ArrayExtensions.Append<double>(this.FlatYs, ArrayExtensions.toArray<double>(segmentY));
                    }
                }
                return;
            }

            // For the stepped third type, each segment gets two inserted points, giving four
            // points per segment: start, two corners, end.
            if (this.Stepped && this._type == ResourceStrings.LookupString("", 62107))
            {
                for (int index = EmbeddedArrays.GetInt(0); index < count - EmbeddedArrays.GetDouble(1); index += EmbeddedArrays.GetInt(1))
                {
                    double startRadius = this.Distance(ArrayExtensions.Get<double>(this._originXs, index), ArrayExtensions.Get<double>(this._originYs, index), this._centerX, this._centerY);
                    double startAngle = this.NormalizeAngle(this.Angle(ArrayExtensions.Get<double>(this._originXs, index), ArrayExtensions.Get<double>(this._originYs, index), this._centerX, this._centerY), MathHelper.PI);
                    double endRadius = this.Distance(ArrayExtensions.Get<double>(this._originXs, index + EmbeddedArrays.GetInt(1)), ArrayExtensions.Get<double>(this._originYs, index + EmbeddedArrays.GetInt(1)), this._centerX, this._centerY);
                    double endAngle = this.NormalizeAngle(this.Angle(ArrayExtensions.Get<double>(this._originXs, index + EmbeddedArrays.GetInt(1)), ArrayExtensions.Get<double>(this._originYs, index + EmbeddedArrays.GetInt(1)), this._centerX, this._centerY), MathHelper.PI);
                    // The angular difference is normalized with center PI, so it is the turn from
                    // startAngle going in the increasing direction, within one fullTurn span.
                    // Dividing by EmbeddedArrays.GetDouble(24) picks an angle partway along that
                    // turn.
                    double midAngle = startAngle + this.NormalizeAngle(endAngle - startAngle, MathHelper.PI) / EmbeddedArrays.GetDouble(24);
                    // The two corners sit on the in-between angle: the first at the start point's
                    // distance, the second at the end point's distance. The path therefore moves
                    // radially between them.
                    double firstX = this.PolarX(startRadius, midAngle, this._centerX, this._centerY);
                    double firstY = this.PolarY(startRadius, midAngle, this._centerX, this._centerY);
                    double secondX = this.PolarX(endRadius, midAngle, this._centerX, this._centerY);
                    double secondY = this.PolarY(endRadius, midAngle, this._centerX, this._centerY);
                    List<double> segmentX = new List<double>();
                    List<double> segmentY = new List<double>();
                    ArrayExtensions.Append<double>(segmentX, ArrayExtensions.Get<double>(this._originXs, index));

                    ArrayExtensions.Append<double>(segmentX, firstX);

                    ArrayExtensions.Append<double>(segmentX, secondX);

                    ArrayExtensions.Append<double>(segmentX, ArrayExtensions.Get<double>(this._originXs, index + EmbeddedArrays.GetInt(1)));

                    ArrayExtensions.Append<double>(segmentY, ArrayExtensions.Get<double>(this._originYs, index));

                    ArrayExtensions.Append<double>(segmentY, firstY);

                    ArrayExtensions.Append<double>(segmentY, secondY);

                    ArrayExtensions.Append<double>(segmentY, ArrayExtensions.Get<double>(this._originYs, index + EmbeddedArrays.GetInt(1)));

                    ArrayExtensions.Append<List<double>>(this.SegmentXs, segmentX);
                    ArrayExtensions.Append<List<double>>(this.SegmentYs, segmentY);
                    if (!(index == 0))
                    {
                        ArrayExtensions.Append<double>(this.FlatXs, ArrayExtensions.toArray<double>(ArrayExtensions.slice<double>(segmentX, EmbeddedArrays.GetInt(1))));
                        ArrayExtensions.Append<double>(this.FlatYs, ArrayExtensions.toArray<double>(ArrayExtensions.slice<double>(segmentY, EmbeddedArrays.GetInt(1))));
                    }
                    else
                    {
                        ArrayExtensions.Append<double>(this.FlatXs, ArrayExtensions.toArray<double>(segmentX));
                        ArrayExtensions.Append<double>(this.FlatYs, ArrayExtensions.toArray<double>(segmentY));
                    }
                }
                return;
            }

            // For the non-stepped third type, the two inserted points share one in-between radius
            // instead of one in-between angle.
            if (!this.Stepped && this._type == ResourceStrings.LookupString("", 62107))
            {
                for (int index = EmbeddedArrays.GetInt(0); index < count - EmbeddedArrays.GetDouble(1); index += EmbeddedArrays.GetInt(1))
                {
                    double startRadius = this.Distance(ArrayExtensions.Get<double>(this._originXs, index), ArrayExtensions.Get<double>(this._originYs, index), this._centerX, this._centerY);
                    double startAngle = this.NormalizeAngle(this.Angle(ArrayExtensions.Get<double>(this._originXs, index), ArrayExtensions.Get<double>(this._originYs, index), this._centerX, this._centerY), MathHelper.PI);
                    double endRadius = this.Distance(ArrayExtensions.Get<double>(this._originXs, index + EmbeddedArrays.GetInt(1)), ArrayExtensions.Get<double>(this._originYs, index + EmbeddedArrays.GetInt(1)), this._centerX, this._centerY);
                    double endAngle = this.NormalizeAngle(this.Angle(ArrayExtensions.Get<double>(this._originXs, index + EmbeddedArrays.GetInt(1)), ArrayExtensions.Get<double>(this._originYs, index + EmbeddedArrays.GetInt(1)), this._centerX, this._centerY), MathHelper.PI);
                    // The radius is partway from startRadius to endRadius, scaled by the
                    // EmbeddedArrays.GetDouble(24) divisor. It works for either ordering, because
                    // the difference keeps its sign.
                    double midRadius = startRadius + (endRadius - startRadius) / EmbeddedArrays.GetDouble(24);
                    // The corners sit at the in-between radius, first on the start point's angle
                    // and then on the end point's angle. The path therefore moves along a constant
                    // radius between them.
                    double firstX = this.PolarX(midRadius, startAngle, this._centerX, this._centerY);
                    double firstY = this.PolarY(midRadius, startAngle, this._centerX, this._centerY);
                    double secondX = this.PolarX(midRadius, endAngle, this._centerX, this._centerY);
                    double secondY = this.PolarY(midRadius, endAngle, this._centerX, this._centerY);
                    List<double> segmentX = new List<double>();
                    List<double> segmentY = new List<double>();
                    ArrayExtensions.Append<double>(segmentX, ArrayExtensions.Get<double>(this._originXs, index));

                    ArrayExtensions.Append<double>(segmentX, firstX);

                    ArrayExtensions.Append<double>(segmentX, secondX);

                    ArrayExtensions.Append<double>(segmentX, ArrayExtensions.Get<double>(this._originXs, index + EmbeddedArrays.GetInt(1)));

                    ArrayExtensions.Append<double>(segmentY, ArrayExtensions.Get<double>(this._originYs, index));

                    ArrayExtensions.Append<double>(segmentY, firstY);

                    ArrayExtensions.Append<double>(segmentY, secondY);

                    ArrayExtensions.Append<double>(segmentY, ArrayExtensions.Get<double>(this._originYs, index + EmbeddedArrays.GetInt(1)));

                    ArrayExtensions.Append<List<double>>(this.SegmentXs, segmentX);
                    ArrayExtensions.Append<List<double>>(this.SegmentYs, segmentY);
                    if (!(index == 0))
                    {
                        ArrayExtensions.Append<double>(this.FlatXs, ArrayExtensions.toArray<double>(ArrayExtensions.slice<double>(segmentX, EmbeddedArrays.GetInt(1))));
                        ArrayExtensions.Append<double>(this.FlatYs, ArrayExtensions.toArray<double>(ArrayExtensions.slice<double>(segmentY, EmbeddedArrays.GetInt(1))));
                    }
                    else
                    {
                        ArrayExtensions.Append<double>(this.FlatXs, ArrayExtensions.toArray<double>(segmentX));
                        ArrayExtensions.Append<double>(this.FlatYs, ArrayExtensions.toArray<double>(segmentY));
                    }
                }
            }
        }

        /// <summary>
        /// Returns the root of the summed powers of the x and y offsets from the center, with the
        /// exponent taken from EmbeddedArrays.GetInt(2).
        /// </summary>
        private double Distance(double x, double y, double centerX, double centerY)
        {
            return MathHelper.sqrt(MathHelper.pow(x - centerX, EmbeddedArrays.GetInt(2)) + MathHelper.pow(y - centerY, EmbeddedArrays.GetInt(2)));
        }

        /// <summary>
        /// Returns the direction of (x, y) seen from the center, built from atan of the offset
        /// ratio. Because the ratio alone loses the offsets' signs, the branches below shift the
        /// result according to which side of the reference value deltaX and deltaY fall on.
        /// </summary>
        private double Angle(double x, double y, double centerX, double centerY)
        {
            double deltaX = x - centerX;
            double deltaY = y - centerY;
            // A point whose offsets both equal the reference value has no direction. It skips the
            // ratio entirely and returns the fallback below.
            if (deltaX != EmbeddedArrays.GetDouble(0) || deltaY != EmbeddedArrays.GetDouble(0))
            {
                double angle = MathHelper.atan(deltaY / deltaX);
                // A negative-x offset lies in the opposite half-plane from what atan of the ratio
                // reports, so PI is added.
                if (deltaX < EmbeddedArrays.GetDouble(0))
                {
                    angle += MathHelper.PI;
                }
                else if (deltaX > EmbeddedArrays.GetDouble(0) && deltaY < EmbeddedArrays.GetDouble(0))
                {
                    // With positive x and negative y, atan gives a value below the reference.
                    // Adding a multiple of PI moves it into the same non-negative range as the
                    // other cases.
                    angle += MathHelper.PI * EmbeddedArrays.GetDouble(24);
                }

                return angle;
            }

            return EmbeddedArrays.GetDouble(0);
        }

        /// <summary>
        /// Converts radius and angle back to x about the center. For example, with centerX 10,
        /// radius 5 and angle 0, it gives 10 + 5·cos 0 = 15, and PolarY gives centerY + 5·sin 0 =
        /// centerY.
        /// </summary>
        private double PolarX(double radius, double angle, double centerX, double centerY)
        {
            return centerX + radius * MathHelper.cos(angle);
        }

        private double PolarY(double radius, double angle, double centerX, double centerY)
        {
            return centerY + radius * MathHelper.sin(angle);
        }

        /// <summary>
        /// Subtracts a whole number of fullTurn spans so the result lands in [center − PI, center −
        /// PI + fullTurn). Every caller passes center = PI, so the floor term reduces to
        /// floor(angle / fullTurn), and an angle of fullTurn + 0.5 comes back as 0.5.
        /// </summary>
        private double NormalizeAngle(double angle, double center)
        {
            double fullTurn = EmbeddedArrays.GetDouble(24) * MathHelper.PI;
            return angle - fullTurn * MathHelper.floor((angle + MathHelper.PI - center) / fullTurn);
        }
    }
}
