/*
 * Places the data label of one pie or donut slice and keeps the geometry it ends up with.
 * _setSmartLabelPosition tries the inside positions first. If those overlap labels already placed,
 * it moves the label outside and records an ArcLayout. The outer search helpers
 * (_layoutMiddleItemPosition, _getNextLocation, _getLabelPositionEx) read that ArcLayout, so they
 * assume that outside branch has already run. Candidates are passed around as PositionInfo;
 * _backupLabelInformation and _restoreLabelInfo let a caller try a placement and roll it back, and
 * the intersection and order checks compare a candidate with the other labels.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PieChartLabel
	{
		/// <summary>
		/// The data point this label belongs to; the slice geometry, measured size, rotation and
		/// text options are all read from it.
		/// </summary>
		private readonly ChartDataPoint labelView;

		private LabelPosition labelPosition;

		/// <summary>
		/// Stays null until _setSmartLabelPosition reaches its outside case, so angle(),
		/// startAngle(), endAngle(), offset(), pieRadius() and the search helpers throw if called
		/// before then.
		/// </summary>
		private ArcLayout arcLayout;

		/// <summary>
		/// Read once in the constructor; a value above zero means connecting lines are drawn, and
		/// it also serves as the thickness in line intersection tests.
		/// </summary>
		private readonly double lineWidth;

		private RotatedRectangle rotatedRectangle;

		private RotatedRectangle previousRotatedRectangle;

		private double offsetRadiusValue;

		private double labelAngleValue;

		private IPoint2 connectionPointValue;

		private List<IPoint2> linePointsValue;

		/// <summary>
		/// Snapshot taken by _backupLabelInformation; it is null whenever no trial placement is
		/// pending.
		/// </summary>
		private PositionInfo backupInformation;

		private PieSlice groupValue;

		private Dictionary<string, bool> failedPointsCache;

		private bool skipProcessValue;

		private IPoint2 startPointValue;

		public double offsetRadius
		{
			get
			{
				return this.offsetRadiusValue;
			}

			set
			{
				this.offsetRadiusValue = value;
			}
		}

		public double labelAngle
		{
			get
			{
				return this.labelAngleValue;
			}

			set
			{
				this.labelAngleValue = value;
			}
		}

		public IPoint2 connectionPoint
		{
			get
			{
				return this.connectionPointValue;
			}

			set
			{
				this.connectionPointValue = value;
			}
		}

		public List<IPoint2> linePoints
		{
			get
			{
				return this.linePointsValue;
			}

			set
			{
				this.linePointsValue = value;
			}
		}

		public PieSlice group
		{
			get
			{
				return this.groupValue;
			}

			set
			{
				this.groupValue = value;
			}
		}

		public Dictionary<string, bool> cacheFailedPoints
		{
			get
			{
				return this.failedPointsCache;
			}

			set
			{
				this.failedPointsCache = value;
			}
		}

		public bool skipProcess
		{
			get
			{
				return this.skipProcessValue;
			}

			set
			{
				this.skipProcessValue = value;
			}
		}

		public PieChartLabel(ChartDataPoint a)
		{
			this.cacheFailedPoints = new Dictionary<string, bool>();
			this.skipProcessValue = default(bool);
			this.labelView = a;
			this.labelPosition = default(LabelPosition);
			this.lineWidth = a.getConnectingLineWidth();
			// Zero-sized placeholder so _getRotatedRectangle never returns null before layout;
			// previousRotatedRectangle has no such default and stays null until set.
			this.rotatedRectangle = new RotatedRectangle(default(double), default(double), default(double), default(double), default(double));
		}

		/// <summary>
		/// Treats the list as a ring, so the first label's previous is the last: with three labels,
		/// index 0 returns index 2. Returns null if this label is not in the list.
		/// </summary>
		public PieChartLabel getPrevious(List<PieChartLabel> a)
		{
			double b = ArrayExtensions.indexOf<PieChartLabel>(a, this);
			if (b == -1)
			{
				return null;
			}

			if (!(b == 0))
			{
				return ArrayExtensions.Get<PieChartLabel>(a, b - 1);
			}

			return ArrayExtensions.Get<PieChartLabel>(a, a.Count - 1);
		}

		/// <summary>
		/// Ring neighbour in the other direction: the last label's next is index 0.
		/// </summary>
		public PieChartLabel getNext(List<PieChartLabel> a)
		{
			double b = ArrayExtensions.indexOf<PieChartLabel>(a, this);
			if (b == -1)
			{
				return null;
			}

			if (!(b == a.Count - 1))
			{
				return ArrayExtensions.Get<PieChartLabel>(a, b + 1);
			}

			return ArrayExtensions.Get<PieChartLabel>(a, 0);
		}

		public LabelPosition _getLabelPosition()
		{
			return this.labelPosition;
		}

		public void _setLabelPosition(LabelPosition a)
		{
			this.labelPosition = a;
		}

		public IPoint2 _startPoint
		{
			get
			{
				return this.startPointValue;
			}

			set
			{
				this.startPointValue = value;
			}
		}

		/// <summary>
		/// True as soon as any rectangle in the list overlaps b; an empty list gives false.
		/// </summary>
		private bool IntersectsAny(List<RotatedRectangle> a, RotatedRectangle b)
		{
			foreach (RotatedRectangle item in a)
			{
				if (GeometryHelper2._whetherIntersect(item, b))
				{
					// Intersects with the specified collections.
					return true;
				}
			}

			return false;
		}

		/// <summary>
		/// Point at distance a and angle b from the slice's start point, with each coordinate
		/// snapped to the grid of size c, so nearby candidates collapse onto the same point.
		/// </summary>
		private IPoint2 GetPointAtOffset(double a, double b, double c)
		{
			IPoint2 intersectedPoint = this._startPoint;
			double offsetX = a * MathHelper.cos(b);
			double offsetY = a * MathHelper.sin(b);
			offsetX = RoundToUnit(intersectedPoint.x + offsetX, c);
			offsetY = RoundToUnit(intersectedPoint.y + offsetY, c);

			return GeometryFactory.buildPoint(offsetX, offsetY); ;
		}

		public RotatedRectangle _getRotatedRectangle()
		{
			return this.rotatedRectangle;
		}

		public void _setRotatedRectangle(RotatedRectangle a)
		{
			this.rotatedRectangle = a;
		}

		public RotatedRectangle _getPreviousRotatedRectangle()
		{
			return this.previousRotatedRectangle;
		}

		public void _setPreviousRotatedRectangle(RotatedRectangle a)
		{
			this.previousRotatedRectangle = a;
		}

		/// <summary>
		/// Uses the slice's middle angle j = start + sweep/2. Each inside candidate is kept only if
		/// it overlaps none of the rectangles of the labels in b. A failed candidate falls through
		/// to the next stage in this order: the text position the data point asks for, then the
		/// inner position at radius h - offset, then outside at h + offset.
		/// </summary>
		public void _setSmartLabelPosition(IChartRenderer a, List<PieChartLabel> b)
		{
			ChartDataPoint c = this._dataLabelView();
			DonutPointView d = c._getPointView() as DonutPointView;
			double e = d._getStartAngle();
			double f = d._getSweepAngle();
			IPoint2 center = d._getCenter();
			double h = d._getRadius();
			ISize g = c._measure(a, GeometryFactory.buildSize(EmbeddedArrays.GetDouble(31), EmbeddedArrays.GetDouble(31)))._size;
			double i = c._getPlotConfigTextOption().offset;
			double j = e + (f / 2);
			// The selector delegate is created once and cached, so this Map call does not build a
			// new delegate each time.
			List<RotatedRectangle> k = ArrayExtensions.Map(b, RectangleSelectorCache.CachedSelector ?? (RectangleSelectorCache.CachedSelector = RectangleSelectorCache.Instance.SelectRectangle));
			IPoint2 m = d._getPointCoordOnDonutShape(j, h);
			this._startPoint = m;
			this.linePoints = null;
			TextPosition textPosition = c._position();
			double labelRadius = h;
			RotatedRectangle rectangle;
			// Requested positions 0 and 2 are tried at the full radius and map to LabelPosition 1
			// on success; on overlap they continue as position 3.
			if (textPosition == (TextPosition)2 || textPosition == default(TextPosition))
			{
				rectangle = c.getDefaultLabelRectangle(textPosition, center, j, labelRadius, g);
				if (!IntersectsAny(k, rectangle))
				{
					this._setLabelPosition((LabelPosition)1);
					this._setRotatedRectangle(rectangle);
					return;
				}

				textPosition = (TextPosition)3;
			}

			if (textPosition == (TextPosition)3)
			{
				// Pulled inward by the text offset; success stores LabelPosition 2.
				labelRadius = h - i;
				rectangle = c.getDefaultLabelRectangle(textPosition, center, j, labelRadius, g);
				if (!IntersectsAny(k, rectangle))
				{
					this._setLabelPosition((LabelPosition)2);
					this._setRotatedRectangle(rectangle);
					return;
				}

				textPosition = (TextPosition)1;
			}

			// Any remaining case, including a requested position that is none of 0, 2 or 3, is
			// placed at radius h + offset with no line points yet. The later search methods can
			// then refine this outside placement.
			labelRadius = h + i;
			rectangle = c.getDefaultLabelRectangle(textPosition, center, j, labelRadius, g);
			double n = j % HashHelper.TwoPi;
			IPoint2 o = m.clone();
			// With a positive offset the connection point moves out to the offset radius;
			// otherwise it stays on the slice edge.
			if (i > 0)
			{
				o = d._getPointCoordOnDonutShape(j, labelRadius);
			}

			this._updateLabelInformation(rectangle, i, n, null, o);
			this._setLabelPosition((LabelPosition)3);
			this.SetArcLayout(h, e, f, j, g, i);
		}

		/// <summary>
		/// Normalises the middle angle into [0, 2π): C# % keeps the sign, so -π/2 first gives -π/2
		/// and then 3π/2. The start angle is reduced by % alone and may stay negative.
		/// </summary>
		private void SetArcLayout(double a, double b, double c, double d, ISize e, double f)
		{
			double h;
			double g = HashHelper.TwoPi;
			h = d % g;
			if (h < 0)
			{
				h = h + g;
			}

			ArcLayout i = new ArcLayout();
			i.radius = a;
			i.startAngle = b % g;
			i.sweep = c;
			i.angle = h;
			i.size = e.clone();
			i.offset = f;
			this.offsetRadius = f;
			this.labelAngle = h;
			this.arcLayout = i;
		}

		/// <summary>
		/// Turns rotation b by whole multiples of π until it lies within π/2 of direction d, so the
		/// rotated label does not point back toward the pie. Returns the label centre (a/2 +
		/// horizontal line width from point e) and the polyline start → e → end of the horizontal
		/// segment. Example: width 40 and line width 10 put the centre 30 units from e and the
		/// segment end 10 units from e.
		/// </summary>
		private static List<object> GetConnectingLineLayout(double a, double b, IPoint2 c, double d, IPoint2 e, LayoutOptions f)
		{
			double g = d - (MathHelper.PI / 2);
			double h = d + (MathHelper.PI / 2);
			while (b > h)
			{
				b = b - MathHelper.PI;
			}

			while (!GeometryHelper.isBetween(b, g, h))
			{
				b = b + MathHelper.PI;
			}

			double i = e.x;
			double j = e.y;
			double k = f.horizontalLineWidth;
			double l = a / 2 + k;
			IPoint2 m = GeometryFactory.buildPoint(i + (l * MathHelper.cos(b)), j + (l * MathHelper.sin(b)));
			l = k;
			IPoint2 n = GeometryFactory.buildPoint(i + (l * MathHelper.cos(b)), j + (l * MathHelper.sin(b)));
			List<IPoint2> o = new List<IPoint2>();
			o.Add(c);
			o.Add(e);
			o.Add(n);
			List<object> p = new List<object>();
			p.Add(m);
			p.Add(o);
			return p;
		}

		public bool needConnectingLines()
		{
			return this.lineWidth > default(double);
		}

		public double connectingLineWidth()
		{
			return this.lineWidth;
		}

		public ChartDataPoint _dataLabelView()
		{
			return this.labelView;
		}

		public double angle()
		{
			return this.arcLayout.angle;
		}

		public double startAngle()
		{
			return this.arcLayout.startAngle;
		}

		public double endAngle()
		{
			return this.arcLayout.startAngle + this.arcLayout.sweep;
		}

		public double offset()
		{
			return this.arcLayout.offset;
		}

		public double pieRadius()
		{
			return this.arcLayout.radius;
		}

		/// <summary>
		/// Counts as a hit if a overlaps this label's box or crosses this label's connecting lines.
		/// </summary>
		public bool _intersectsWithRotatedRectangle(RotatedRectangle a)
		{
			if (!GeometryHelper2._whetherIntersect(a, this._getRotatedRectangle()))
			{
				return GeometryHelper._isRectangleShapeIntersectsWithLines(a, this.linePoints, this.connectingLineWidth());
			}

			return true;
		}

		/// <summary>
		/// Candidate a with lines b of width c is checked against this label three ways: box
		/// against box, each box against the other's lines, then line against line.
		/// </summary>
		public bool _intersectsWithRotatedRectangleAndLines(RotatedRectangle a, List<IPoint2> b, double c)
		{
			double d = c;
			RotatedRectangle e = this._getRotatedRectangle();
			List<IPoint2> f;
			double g;
			if (GeometryHelper2._whetherIntersect(e, a))
			{
				return true;
			}

			f = this.linePoints;
			g = this.connectingLineWidth();
			if (GeometryHelper._isRectangleShapeIntersectsWithLines(e, b, d) || GeometryHelper._isRectangleShapeIntersectsWithLines(a, f, g))
			{
				return true;
			}

			return GeometryHelper.__isLinesIntersect(b, d, f, g);
		}

		/// <summary>
		/// True when any corner of a lies outside b, because BoundsChecker reports the points that
		/// b does not contain.
		/// </summary>
		public bool _isIntersectWithViewRectangle(RotatedRectangle a, IRectangle b)
		{
			BoundsChecker c = new BoundsChecker();
			c.Bounds = b;
			return ArrayExtensions.AnyMatches(a.points, new Func<IPoint2, bool>(c.IsInsideBounds));
		}

		/// <summary>
		/// True when any corner of b lies strictly closer to centre a than the pie radius plus the
		/// margin c.
		/// </summary>
		public bool _isIntersectWithPiePieces(IPoint2 a, RotatedRectangle b, double c = default(double))
		{
			double pieRadius = this.pieRadius();
			PointProximityCheck d = new PointProximityCheck();
			d.CenterX = a.x;
			d.CenterY = a.y;
			d.Radius = pieRadius + c;
			d.RadiusSquared = d.Radius * d.Radius;
			return ArrayExtensions.AnyMatches(b.points, new Func<IPoint2, bool>(d.IsWithinRadius));
		}

		/// <summary>
		/// Does nothing without connecting lines. Otherwise walks outward along the label's own
		/// angle one unit at a time, from the first bound to the second. A candidate is dropped if
		/// it touches the pie or leaves the view. A survivor is taken at once if its centre, seen
		/// from the start point, lies within ±π/GetDouble(32) of that angle. Otherwise the last
		/// survivor is remembered as a fallback.
		/// </summary>
		public void _layoutMiddleItemPosition(IRectangle a, IPoint2 b, LayoutOptions c)
		{
			double e;
			double f;
			if (!this.needConnectingLines())
			{
				return;
			}

			PositionInfo g = null;
			IPoint2 h = this._startPoint;
			double i = this.angle();
			ISize j = this.arcLayout.size;
			e = j.width;
			f = j.height;
			double k = MathHelper.huy(e, f);
			double l = MathHelper.huv(a.width, a.height);
			double m = i - (MathHelper.PI / EmbeddedArrays.GetDouble(32));
			double n = i + (MathHelper.PI / EmbeddedArrays.GetDouble(32));
			for (double o = k; o < l; o = o + 1)
			{
				PositionInfo p = this._getLabelPositionEx(this.GetPointAtOffset(o, i, c.pointNormalizeUnit), o, i, b, a, c);
				RotatedRectangle q = p.rotatedRectangle;
				if (this._isIntersectWithPiePieces(b, q))
				{
					continue;
				}

				if (this._isIntersectWithViewRectangle(q, a))
				{
					continue;
				}

				if (GeometryHelper.__isFitAngle(GeometryHelper.__getAngleByPoints(p.rotatedRectangle.center, h), m, n))
				{
					this._updateLabelInformation(p.rotatedRectangle, o, i, p.linePoints, p.connectionPoint);
					return;
				}

				g = p;
			}

			// The radii below the first bound are scanned only when the outward walk found no
			// survivor at all. If both scans come up empty, the label keeps its current placement.
			if (g == null)
			{
				for (int o = 1; o < k; o = o + 1)
				{
					PositionInfo p = this._getLabelPositionEx(this.GetPointAtOffset(o, i, c.pointNormalizeUnit), o, i, b, a, c);
					RotatedRectangle q = p.rotatedRectangle;
					if (this._isIntersectWithPiePieces(b, q))
					{
						continue;
					}

					if (this._isIntersectWithViewRectangle(q, a))
					{
						continue;
					}

					if (GeometryHelper.__isFitAngle(GeometryHelper.__getAngleByPoints(p.rotatedRectangle.center, h), m, n))
					{
						this._updateLabelInformation(p.rotatedRectangle, o, i, p.linePoints, p.connectionPoint);
						return;
					}

					g = p;
				}

				if (g == null)
				{
					return;
				}
			}

			this._setLabelInfo(g);
		}

		/// <summary>
		/// Snaps a to the nearest multiple of b using MathHelper.round: 12.7 with b = 5 gives 2.54,
		/// which rounds to 3 and returns 15.
		/// </summary>
		private static double RoundToUnit(double a, double b)
		{
			double c = a / b;
			double d = MathHelper.round((new double?(c)));
			return d * b;
		}

		/// <summary>
		/// Steps through candidate spots inside the angular window of angleRange centred on the
		/// label's angle. c makes every step grow the radius; d chooses increasing angles. A radius
		/// of zero means a fresh search, which starts at the window edge facing the direction of
		/// travel. Returns the next snapped point that lies inside e and differs from b.point.
		/// </summary>
		public PolarPoint _getNextLocation(LayoutOptions a, PolarPoint b, bool c, bool d, IRectangle e)
		{
			double f = b.radius;
			double g = b.angle;
			double h = a.angleRange / 2;
			double i = a.radiusStep;
			double j = a.angleStep;
			double k = angle() - h;
			double l = angle() + h;
			double m = MathHelper.huv(offset(), i);
			if (f == default(double))
			{
				g = (d ? k : l);
			}

			bool n = false;
			double p;
			double q;
			while (true)
			{
				if (c)
				{
					f = f + i;
				}

				// The angle moves when the radius is not growing, or when the last point fell
				// outside the view. Passing the window edge wraps to the other edge, and without c
				// it also widens the radius by one step. It returns null instead if the wrap
				// happens right after an out-of-view point.
				if (!c || n)
				{
					g = g + (((d ? 1 : -1)) * j);
					if (d && g > l)
					{
						if (n)
						{
							return null;
						}

						g = k;
						if (!c)
						{
							f = f + i;
						}
					}
					else if (!d && g < k)
					{
						if (n)
						{
							return null;
						}

						g = l;
						if (!c)
						{
							f = f + i;
						}
					}

					n = false;
				}

				IPoint2 o = this.GetPointAtOffset(f, g, a.pointNormalizeUnit);
				p = o.x;
				q = o.y;
				// When growing the radius, leaving the view resets it to the value computed by huv
				// from offset and radiusStep. The flag then forces an angle step on the next pass.
				if (!e.contains(o))
				{
					if (c)
					{
						f = m;
					}

					n = true;
				}

				if (!n && (p != b.point.x || q != b.point.y))
				{
					break;
				}
			}

			return new PolarPoint() { angle = g, radius = f, point = GeometryFactory.buildPoint(p, q) };
		}

		/// <summary>
		/// Builds a candidate for connection point a, using radius b and angle c. With connecting
		/// lines, the box is centred by GetConnectingLineLayout and rotated like the data label.
		/// Without them, the data point places its outside rectangle relative to the pie centre d,
		/// and the line list stays null.
		/// </summary>
		public PositionInfo _getLabelPositionEx(IPoint2 a, double b, double c, IPoint2 d, IRectangle e, LayoutOptions f)
		{
			double g = c;
			ChartDataPoint h = this._dataLabelView();
			ArcLayout i = this.arcLayout;
			double j = h._getRotateAngle();
			IPoint2 k = this._startPoint;
			double l = i.size.width;
			double m = i.size.height;
			bool n = this.needConnectingLines();
			List<IPoint2> o = null;

			RotatedRectangle rectangle = null;
			if (n)
			{
				List<object> p = GetConnectingLineLayout(l, j, k, c, a, f);
				IPoint2 linePoint = (IPoint2)ArrayExtensions.Get<object>(p, 0);
				rectangle = new RotatedRectangle(linePoint.x, linePoint.y, l, m, j);
				o = (List<IPoint2>)ArrayExtensions.Get<object>(p, 1);
			}
			else
			{
				rectangle = h._getOutsideLabelRectangleByPoint(a, d, i.size, false);
			}

			return new PositionInfo() { rotatedRectangle = rectangle, linePoints = o, connectionPoint = a, radius = b, angle = g };
		}

		public void _updateLabelInformation(RotatedRectangle a, double b, double c, List<IPoint2> d, IPoint2 e)
		{
			this._setRotatedRectangle(a);
			this.offsetRadius = b;
			this.labelAngle = c;
			this.linePoints = d;
			this.connectionPoint = e;
		}

		public void _backupLabelInformation()
		{
			this.backupInformation = this._getCurrentLabelInformation();
		}

		public PositionInfo _getCurrentLabelInformation()
		{
			return new PositionInfo() { rotatedRectangle = this._getRotatedRectangle(), linePoints = this.linePoints, radius = this.offsetRadius, angle = this.labelAngle, connectionPoint = this.connectionPoint };
		}

		public void _setLabelInfo(PositionInfo a)
		{
			this._updateLabelInformation(a.rotatedRectangle, a.radius, a.angle, a.linePoints, a.connectionPoint);
		}

		/// <summary>
		/// Passing false rolls back to the snapshot, if one exists; true keeps the current
		/// placement. Either way the snapshot is cleared, so a second restore does nothing.
		/// </summary>
		public void _restoreLabelInfo(bool a)
		{
			if ((a == false) && this.backupInformation != null)
			{
				PositionInfo b = this.backupInformation;
				this._updateLabelInformation(b.rotatedRectangle, b.radius, b.angle, b.linePoints, b.connectionPoint);
			}

			this.backupInformation = null;
		}

		/// <summary>
		/// A null validator list passes; otherwise every validator must accept this label, and the
		/// first refusal stops the loop.
		/// </summary>
		public bool validate(List<IPositionValidator> a, PieLabelInfo b)
		{
			if (a != null)
			{
				foreach (IPositionValidator c in a)
				{
					if (c.isValidPosition(this, b) == false)
					{
						// "positionValidator is invalid."
						return false;
					}
				}
			}

			return true;
		}

		/// <summary>
		/// The candidate's lines are tested with this label's line width; true on the first label
		/// in b that they hit.
		/// </summary>
		public bool intersectWith(PositionInfo a, List<PieChartLabel> b)
		{
			double c = connectingLineWidth();
			foreach (PieChartLabel d in b)
			{
				if (d._intersectsWithRotatedRectangleAndLines(a.rotatedRectangle, a.linePoints, c))
				{
					// "intersects with other data labels."
					return true;
				}
			}

			return false;
		}

		/// <summary>
		/// Uses the connection point when lines are drawn and the box centre otherwise, matching
		/// the anchor that _isInOrder uses for candidates.
		/// </summary>
		public double _getAngleForCheckOrder(IPoint2 a)
		{
			IPoint2 b = needConnectingLines() ? this.connectionPoint : this._getRotatedRectangle().center;
			return GeometryHelper.__getAngleByPoints(b, a);
		}

		/// <summary>
		/// The sign of sin(candidate angle - other angle) shows on which side of each other label
		/// the candidate falls, seen from c. Every non-zero sign must match d. Example: π/2 against
		/// π/4 gives a positive sine, so d = false fails. A zero sine, from the same or opposite
		/// direction, is skipped.
		/// </summary>
		public bool _isInOrder(PositionInfo a, List<PieChartLabel> b, IPoint2 c, bool d)
		{
			double h;
			double e = GeometryHelper.__getAngleByPoints(needConnectingLines() ? a.connectionPoint : a.rotatedRectangle.center, c);
			foreach (PieChartLabel f in b)
			{
				PieChartLabel g = f;
				h = MathHelper.sin(e - g._getAngleForCheckOrder(c));
				if (h == default(double))
				{
					continue;
				}

				if (d != h > default(double))
				{
					// "label cannot keep order."
					return false;
				}
			}

			return true;
		}

		[System.Serializable]
		private sealed class RectangleSelectorCache
		{
			public static Func<PieChartLabel, RotatedRectangle> CachedSelector;

			public static readonly RectangleSelectorCache Instance = new RectangleSelectorCache();
			public RectangleSelectorCache()
			{ }

			internal RotatedRectangle SelectRectangle(PieChartLabel a)
			{
				return a._getRotatedRectangle();
			}
		}
		private sealed class BoundsChecker
		{
			public IRectangle Bounds;

			public BoundsChecker()
			{ }

			internal bool IsInsideBounds(IPoint2 b)
			{
				return this.Bounds.contains(b) == default(bool);
			}
		}
		private sealed class PointProximityCheck
		{
			public double CenterX;

			public double Radius;

			public double CenterY;

			public double RadiusSquared;

			public PointProximityCheck()
			{ }

			/// <summary>
			/// The per-axis tests reject far points cheaply before the squared-distance comparison.
			/// Strict &lt; means a point exactly on the radius does not count.
			/// </summary>
			internal bool IsWithinRadius(IPoint2 e)
			{
				double g;
				double f = e.x - this.CenterX;
				if (MathHelper.abs((new double?(f))) >= this.Radius)
				{
					return false;
				}

				g = e.y - this.CenterY;
				if (MathHelper.abs((new double?(g))) >= this.Radius)
				{
					return false;
				}

				return (f * f) + (g * g) < this.RadiusSquared;
			}
		}
	}
}
