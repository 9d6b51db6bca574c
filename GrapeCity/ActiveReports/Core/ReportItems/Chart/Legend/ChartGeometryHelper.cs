/*
 * Hit-tests a point against a polygon, finds a polygon's centroid, and samples rectangle outlines
 * and ring-shaped arc sectors into PathData point lists. A second group copies values from a
 * dictionary onto an object's properties through ValueHelper, where the values may include
 * System.Text.Json elements. That copy recurses into nested dictionaries and JSON objects, so
 * existing sub-objects are updated in place rather than replaced. Every member is static and no
 * state is shared between calls.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Text.Json;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartGeometryHelper
    {
        
        /// <summary>
        /// Uses ray casting: a ray from the point toward positive x is tested against every edge,
        /// and each crossing flips the result. For the square (0,0),(2,0),(2,2),(0,2) and the point
        /// (1,1), only the edges at x=2 and x=0 straddle y=1. Only x=2 lies right of the point, so
        /// there is one crossing and the result is true.
        /// </summary>
        public static bool IsPointInPolygon(IPoint2 point, List<IPoint2> pplg)
        {
            if (pplg.Count == 0)
            {
                return false;
            }

            // The bounding box gives a cheap early rejection. Points exactly on the box border
            // still go on to the ray test.
            var minX = pplg[0].x;
            var maxX = pplg[0].x;
            var minY = pplg[0].y;
            var maxY = pplg[0].y;
            for (var i = 1; i < pplg.Count; ++i)
            {
                var q = pplg[i];
                minX = Math.Min(q.x, minX);
                maxX = Math.Max(q.x, maxX);
                minY = Math.Min(q.y, minY);
                maxY = Math.Max(q.y, maxY);
            }

            if (point.x < minX || point.x > maxX || point.y < minY || point.y > maxY)
            {
                return false;
            }

            var inside = false;
            for (var (i, j) = (0, pplg.Count - 1); i < pplg.Count; j = i++)
            {
                // The straddle test uses a strict > on both endpoints. As a result, horizontal
                // edges are skipped and a vertex shared by two edges counts once, and the divisor
                // y[j]-y[i] is never zero here. The right-hand side is the x where the edge meets
                // the horizontal line through the point.
                if ((pplg[i].y > point.y) != (pplg[j].y > point.y) &&
                    point.x < (pplg[j].x - pplg[i].x) * (point.y - pplg[i].y) / (pplg[j].y - pplg[i].y) + pplg[i].x)
                {
                    inside = !inside;
                }
            }

            return inside;
        }
        
        /// <summary>
        /// This is the same ray-casting test as IsPointInPolygon, on parallel coordinate lists. The
        /// lists must have equal length and at least one element, because x[0] and y[0] are read
        /// unguarded.
        /// </summary>
        public static bool IsPointInPolygonXY(IPoint2 point, List<double> x, List<double> y)
        {
            var minX = x[0];
            var maxX = x[0];
            var minY = y[0];
            var maxY = y[0];
            for (var i = 1; i < x.Count; ++i)
            {
                minX = Math.Min(x[i], minX);
                maxX = Math.Max(x[i], maxX);
                minY = Math.Min(y[i], minY);
                maxY = Math.Max(y[i], maxY);
            }

            if (point.x < minX || point.x > maxX || point.y < minY || point.y > maxY)
            {
                return false;
            }

            var inside = false;
            for (var (i, j) = (0, x.Count - 1); i < x.Count; j = i++)
            {
                if ((y[i] > point.y) != (y[j] > point.y) && point.x < (x[j] - x[i]) * (point.y - y[i]) / (y[j] - y[i]) + x[i])
                {
                    inside = !inside;
                }
            }

            return inside;
        }


        /// <summary>
        /// Uses the shoelace formula: each edge adds its signed triangle area a, and the centroid
        /// is the area-weighted sum divided by the total. For (0,0),(2,0),(2,2),(0,2) the sums are
        /// cx=-4, cy=-4 and area=-4, giving (1,1).
        /// </summary>
        public static IPoint2 ComputeCentroid(List<double> x, List<double> y)
        {
            double cx = 0, cy = 0, signedArea = 0;

            // Running i from 1 to Count with modulo makes the final step pair the last vertex with
            // vertex 0, closing the polygon.
            for (var i = 1; i <= x.Count; i++)
            {
                var x1 = x[i % x.Count];
                var x2 = x[((i - 1) % x.Count)];
                var y1 = y[i % y.Count];
                var y2 = y[((i - 1) % y.Count)];
                var a = (x1 * y2 - x2 * y1) / 2;
                cx += a * (x1 + x2) / 3;
                cy += a * (y1 + y2) / 3;
                signedArea += a;
            }

            // Both the sums and the area carry the same sign, so clockwise and counter-clockwise
            // input give the same centroid.
            cx = cx / signedArea;
            cy = cy / signedArea;

            return new PointValue(cx, cy);
        }
        
        public static IPointData SampleRectangleOutline(IRectangle dataRect, double angle)
        {
            var pplgX = new List<double>();
            var pplgY = new List<double>();

            // The fifth point repeats the first, so the loop below walks four edges and ends back
            // at the start corner.
            var dataRectPoints = new List<(double X, double Y)>
            {
                (dataRect.left, dataRect.top),
                (dataRect.right, dataRect.top),
                (dataRect.right, dataRect.bottom),
                (dataRect.left, dataRect.bottom),
                (dataRect.left, dataRect.top),
            };

            var num = dataRectPoints.Count;
            for (int i = 0; i < num - 1; i++)
            {
                var point1 = dataRectPoints[i];
                var point2 = dataRectPoints[i + 1];

                // Each edge gets ceil(angle / factor) samples, starting at its first corner. The
                // far corner is left to the next edge, so no corner repeats. For example, if the
                // ratio is 2.5, the samples sit at 0, 0.4 and 0.8 of the edge length.
                for (int j = 0; j < angle / EmbeddedArrays.GetDouble(32); j++)
                {
                    pplgX.Add(point1.X + ((point2.X - point1.X) / (angle / EmbeddedArrays.GetDouble(32)) * j));
                    pplgY.Add(point1.Y + ((point2.Y - point1.Y) / (angle / EmbeddedArrays.GetDouble(32)) * j));
                }
            }

            return new PathData(pplgX, pplgY);
        }
        
        // Calculate arc points
        public static IPointData SampleArcPoints(double startAngle, double endAngle, double radius, double innerRadius, IPoint2 center, int sides)
        {
            var arc1X = new List<double>();
            var arc1Y = new List<double>();
            var arc2X = new List<double>();
            var arc2Y = new List<double>();
            // steps/2 is integer division. With sides=11, steps is 9 and the sweep is split into 4
            // parts, not 4.5.
            var steps = sides - 2;
            double stepRadian = (endAngle - startAngle) / (steps / 2);

            if (stepRadian != 0)
            {
                // When the step is too small to change startAngle in double precision, the for
                // loop below could never advance. The step is therefore scaled until adding it
                // makes a difference.
                while (startAngle + stepRadian == startAngle)
                {
                    stepRadian *= EmbeddedArrays.GetDouble(29);
                }
            }

            // Outer and inner points are sampled at the same angles, and endAngle itself is
            // excluded. For a sweep of 0 to π with step π/4, this gives angles 0, π/4, π/2 and
            // 3π/4.
            for (var u = startAngle; u < endAngle; u += stepRadian)
            {
                var x = Math.Cos(u) * radius + center.x;
                var y = Math.Sin(u) * radius + center.y;

                var x1 = Math.Cos(u) * innerRadius + center.x;
                var y1 = Math.Sin(u) * innerRadius + center.y;

                arc1X.Add(x);
                arc2X.Add(x1);

                arc1Y.Add(y);
                arc2Y.Add(y1);
            }

            // An empty or reversed sweep yields no samples. In that case, `steps` copies of the
            // start-angle points are used, so the path still has points to return.
            if (arc1X.Count == 0)
            {
                double cos = MathHelper.cos(startAngle);
                double sin = MathHelper.sin(startAngle);

                var x = cos * radius + center.x;
                var y = sin * radius + center.y;

                var x1 = cos * innerRadius + center.x;
                var y1 = sin * innerRadius + center.y;

                for (var i = 0; i < steps; i++)
                {
                    arc1X.Add(x);
                    arc1Y.Add(y);
                    arc2X.Add(x1);
                    arc2Y.Add(y1);
                }
            }

            // The first inner point is placed ahead of the outer arc, and the last outer point is
            // appended to the inner arc. The inner arc is then reversed and concatenated, so the
            // path runs out along one radius, around the outer arc, back along the other radius
            // and through the inner arc.
            if (arc1X.Count > 0)
            {
                ArrayExtensions.unshift(arc1X, new[] { arc2X[0] });
                ArrayExtensions.unshift(arc1Y, new[] { arc2Y[0] });

                arc2X.Add(arc1X[arc1X.Count - 1]);
                arc2Y.Add(arc1Y[arc1Y.Count - 1]);

                arc1X = ArrayExtensions.concat(arc1X, ArrayExtensions.reverse(arc2X));
                arc1Y = ArrayExtensions.concat(arc1Y, ArrayExtensions.reverse(arc2Y));
            }

            return new PathData(arc1X, arc1Y);
        }

        /// <summary>
        /// Uses ChartValue's == operator. This is a reference comparison unless ChartValue
        /// overloads it.
        /// </summary>
        public static bool IsSameInstance(ChartValue a, ChartValue b)
        {
            return a == b;
        }

        /// <summary>
        /// Returns false for null or for any non-dictionary object. The key is checked through the
        /// non-generic IDictionary.Contains.
        /// </summary>
        public static bool DictionaryContainsKey<T>(object obj, T key)
        {
            if (obj is IDictionary dic)
            {
                return dic.Contains(key);
            }
            return false;
        }

        public static bool ToBool(object obj)
        {
            return ScriptValues.ToBoolean(obj);
        }

        /// <summary>
        /// Nothing happens when `from` is not an IDictionary.
        /// </summary>
        public static void ApplyDictionaryToObject(object target, object from)
        {
            if (from is IDictionary dicFrom)
            {
                ApplyDictionary(target, dicFrom);
            }
        }

        /// <summary>
        /// Keys are turned into property names with ToString.
        /// </summary>
        private static void ApplyDictionary(object target, IDictionary from)
        {
            foreach (var key in from.Keys)
            {
                string propName = key.ToString();
                object v = from[key];
                if (v is JsonElement jde)
                {
                    ApplyJsonElement(target, jde, propName);
                    continue;
                }

                // A nested dictionary is merged into the target's existing property value. When
                // that value is null, the nested entries are dropped rather than assigned.
                if (v is IDictionary dicV)
                {
                    var tarV = ValueHelper._getPropertyValue(target, propName);
                    if (tarV != null)
                    {
                        ApplyDictionary(tarV, dicV);
                    }
                }
                else
                {
                    ValueHelper._setPropertyValue(target, propName, v);
                }
            }
        }

        /// <summary>
        /// A JSON object is applied member by member onto the existing property value, and nothing
        /// happens if that value is null. Every other kind is converted first, then assigned.
        /// </summary>
        private static void ApplyJsonElement(object target, JsonElement vele, string propName)
        {
            if (vele.ValueKind == JsonValueKind.Object)
            {
                var tarP = ValueHelper._getPropertyValue(target, propName);
                if (tarP != null)
                {
                    var objE = vele.EnumerateObject();
                    foreach (var pele in objE)
                    {
                        ApplyJsonElement(tarP, pele.Value, pele.Name);
                    }
                }
            }
            else
            {
                var w = ParseJsonElement(vele);
                ValueHelper._setPropertyValue(target, propName, w);
            }
        }

        /// <summary>
        /// Numbers always become double. Undefined and Null become null. The only remaining kind,
        /// Object, is returned as the raw JsonElement.
        /// </summary>
        private static object ParseJsonElement(JsonElement vele)
        {
            switch (vele.ValueKind)
            {
                case JsonValueKind.Array:
                    return ParseArray(vele);
                case JsonValueKind.String:
                    return vele.GetString();
                case JsonValueKind.Number:
                    return vele.GetDouble();
                case JsonValueKind.True:
                case JsonValueKind.False:
                    return vele.GetBoolean();
                case JsonValueKind.Undefined:
                case JsonValueKind.Null:
                    return null;
                default:
                    return vele;
            }
        }

        /// <summary>
        /// The element type is chosen from the first item, giving a List of string, double or bool.
        /// An empty array, or one starting with an object, array or null, yields null.
        /// </summary>
        private static object ParseArray(JsonElement element)
        {
            if (element.ValueKind == JsonValueKind.Array)
            {
                var len = element.GetArrayLength();
                if (len > 0)
                {
                    var first = element[0];
                    switch (first.ValueKind)
                    {
                        case JsonValueKind.Undefined:
                        case JsonValueKind.Object:
                        case JsonValueKind.Null:
                            break;
                        case JsonValueKind.Array:
                            break;
                        case JsonValueKind.String:
                            List<string> ss = new List<string> { };
                            var se = element.EnumerateArray();
                            foreach (var sele in se)
                            {
                                ss.Add(sele.GetString());
                            }
                            return ss;
                        case JsonValueKind.Number:
                            List<double> fs = new List<double> { };
                            var fe = element.EnumerateArray();
                            foreach (var fele in fe)
                            {
                                fs.Add(fele.GetDouble());
                            }
                            return fs;
                        case JsonValueKind.True:
                        case JsonValueKind.False:
                            List<bool> bs = new List<bool> { };
                            var be = element.EnumerateArray();
                            foreach (var bele in be)
                            {
                                bs.Add(bele.GetBoolean());
                            }
                            return bs;
                        default:
                            break;
                    }
                } // len > 0
            }
            return null;
        }

        /// <summary>
        /// Returns false when either list is null, including when both are.
        /// </summary>
        public static bool AreSequencesEqual(List<double> a, List<double> b)
        {
            if (a == null || b == null)
            {
                return false;
            }

            if (a.Count != b.Count)
            {
                return false;
            }

            // Comparison uses !=, so any NaN entry makes the lists unequal.
            for (int i = 0, count = a.Count; i < count; i++)
            {
                if (a[i] != b[i])
                {
                    return false;
                }
            }

            return true;
        }
    }
}
