/*
 * Holds a straight segment through a fixed centre point, tilted by an angle in radians as Math.Sin
 * and Math.Cos take it. The constructor places its two ends at the given distances on opposite
 * sides of the centre. The end points and the angle can be replaced afterwards, but the centre
 * cannot.
 */
using GrapeCity.ActiveReports.Core.Rdl;
using System;
using GrapeCity.ActiveReports.Core;
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class AngledSegment
	{
		private IPoint2 startPointValue;
		private IPoint2 endPointValue;
		private double angleValue;
		private readonly double centerXValue;
		private readonly double centerYValue;
public IPoint2 startPoint {
			get {
				return startPointValue;
			}
			set {
				startPointValue = value;
			}
		}
		public IPoint2 endPoint {
			get {
				return endPointValue;
			}
			set {
				endPointValue = value;
			}
		}
		/// <summary>
		/// Setting angle after construction does not move startPoint or endPoint, which the
		/// constructor computes only once.
		/// </summary>
		public double angle {
			get {
				return angleValue;
			}
			set {
				angleValue = value;
			}
		}
		public AngledSegment(double  centerX, double  centerY, double  startLength, double  endLength, double  segmentAngle)
		{
			centerXValue = centerX;
			centerYValue = centerY;
			angle = segmentAngle;
			startPoint = GeometryFactory.buildPoint(0, 0);
			endPoint = GeometryFactory.buildPoint(0, 0);
			// With angle 0 the start lies startLength along +y and the end endLength along -y.
			// With angle π/2 the start is (cx - startLength, cy) and the end is (cx + endLength,
			// cy).
			startPoint.x = centerX - Math.Sin(angle) * startLength;
			startPoint.y = centerY + Math.Cos(angle) * startLength;
			endPoint.x = centerX + Math.Sin(angle) * endLength;
			endPoint.y = centerY - Math.Cos(angle) * endLength;
		}
		public double cx {
			get {
				return centerXValue;
			}
		}
		public double cy {
			get {
				return centerYValue;
			}
		}
	}
}
