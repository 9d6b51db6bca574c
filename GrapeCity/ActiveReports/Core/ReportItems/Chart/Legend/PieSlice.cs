/*
 * Groups adjacent pie-chart labels into one slice and lays out their label positions so they do
 * not collide. The constructor sums each label's sweep angle and links every label back to the
 * group; angle() gives the slice's mid direction. _spreadLabels places the middle label(s) first
 * and then steps outward both ways through _layoutLabelsByStep, which falls back on the
 * backtracking search in _tryLayoutLabels and _tryLayoutLabel. Each candidate position must pass
 * chains of IPositionValidator barriers, and the static backup/restore helpers snapshot label
 * state so failed attempts can roll back. PushLabel shifts a group's edge label by an angle, and
 * getNext/getPrevious treat the group list as a ring.
 */
using GrapeCity.DataVisualization.Chart;
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	// group
	internal class PieSlice
	{
		private readonly List<PieChartLabel> _items;

		private readonly double _sweep;

		private readonly double _startAngle;

		/// <summary>
		/// Rejects a null or empty list. The sweep is the sum of each label's DonutPointView sweep
		/// angle, and the start angle comes from the first label, so items are expected in angular
		/// order.
		/// </summary>
		public PieSlice(List<PieChartLabel> items)
		{
			bool cond = items != null && items.Count > 0;
			if (!cond)
			{
				throw new ChartErrorException(ErrorCode.InvalidLabelGroup, new object[] { items });
			}
			this._items = items;
			var sweep = 0.0;
			foreach (var item in items)
			{
				var pointView = item._dataLabelView()._getPointView() as DonutPointView;
				sweep += pointView._getSweepAngle();
				item.group = this;
			}
			this._sweep = sweep;
			this._startAngle = ArrayExtensions.Get(items, 0).startAngle();
		}

		public double sweep()
		{
			return this._sweep;
		}

		public double startAngle()
		{
			return this._startAngle;
		}

		public double angle()
		{
			// Midpoint of the slice, wrapped by HashHelper.TwoPi; e.g. start 1.0 and sweep 0.5
			// give 1.0 + 0.25 = 1.25.
			return (this._startAngle + this._sweep / 2.0) % HashHelper.TwoPi;
		}

		public List<PieChartLabel> items()
		{
			return this._items;
		}

		/// <summary>
		/// Returns a new list without labels flagged skipProcess, which _layoutLabelsByStep sets on
		/// labels it could not place.
		/// </summary>
		public List<PieChartLabel> getItemsNeedConsiderCheck()
		{
			return ArrayExtensions.filter(this._items, (Func<PieChartLabel, bool>)((item) =>
			{
				return !item.skipProcess;
			}));
		}

		/// <summary>
		/// Splits the labels at endIndex = floor((count + 1) / 2): forward keeps the first part,
		/// backward the rest. With count 5, endIndex is 3, so forward gives items 0–2 and backward
		/// gives 3–4. Lists of 0 or 1 items are returned whole as a copy in either direction.
		/// </summary>
		private static List<PieChartLabel> _getItemsInsideGroup(List<PieChartLabel> items, bool isForward)
		{
			var count = items.Count;
			if (count > 1.0)
			{
				var endIndex = (int)Math.Floor((count + 1.0) / 2.0);
				return isForward ? ArrayExtensions.slice(items, 0, endIndex) : ArrayExtensions.slice(items, endIndex);
			}
			return ArrayExtensions.slice(items);
		}

		/// <summary>
		/// Compares the trailing half of one group with the leading half of the other. When
		/// isForward is false the two groups swap roles. The trailing half is reversed so labels
		/// nearest the shared boundary are tested first, and the result is true on the first hit of
		/// a rotated rectangle or connecting line.
		/// </summary>
		public bool _isOverlapWith(PieSlice group, bool isForward)
		{
			var current = ArrayExtensions.slice(this.getItemsNeedConsiderCheck());
			var other = ArrayExtensions.slice(group.getItemsNeedConsiderCheck());
			if (isForward == false)
			{
				var tmp = current;
				current = other;
				other = tmp;
			}

			List<PieChartLabel> items = _getItemsInsideGroup(current, false);

			items.Reverse();

			var otherItems = _getItemsInsideGroup(other, true);
			foreach (var item in items)
			{
				var rotatedRectangle = item._getRotatedRectangle();
				var linePoints = item.linePoints;
				var lineWidth = item.connectingLineWidth();

				if (ArrayExtensions.AnyMatches(otherItems, (d) =>
				{
					return d._intersectsWithRotatedRectangleAndLines(rotatedRectangle, linePoints, lineWidth);
				}))
				{
					return true;
				}
			}

			return false;
		}

		/// <summary>
		/// Wraps around: the last group's next is the first. Returns null when this group is not in
		/// the list.
		/// </summary>
		public PieSlice getNext(List<PieSlice> groups)
		{
			var index = ArrayExtensions.indexOf(groups, this);
			if (index == -1.0)
			{
				return null;
			}
			if (index == groups.Count - 1.0)
			{
				return ArrayExtensions.Get(groups, 0);
			}

			return ArrayExtensions.Get(groups, index + 1.0);
		}

		/// <summary>
		/// Wraps around: the first group's previous is the last. Returns null when this group is
		/// absent.
		/// </summary>
		public PieSlice getPrevious(List<PieSlice> groups)
		{
			var index = ArrayExtensions.indexOf(groups, this);
			if (index == -1.0)
			{
				return null;
			}
			if (index == 0.0)
			{
				return ArrayExtensions.Get(groups, groups.Count - 1.0);
			}

			return ArrayExtensions.Get(groups, index - 1.0);
		}

		/// <summary>
		/// A null list is a no-op; this pairs with _restoreLabels to undo trial layouts.
		/// </summary>
		public static void _backupLabels(List<PieChartLabel> labels)
		{
			bool cond = labels != null;
			if (cond)
			{
				foreach (var label in labels)
				{
					label._backupLabelInformation();
				}
			}
		}

		public static List<PositionInfo> _getLabelInformations(List<PieChartLabel> labels)
		{
			bool cond = labels != null;
			if (cond)
			{
				return ArrayExtensions.Map(labels, label => label._getCurrentLabelInformation());
			}
			return new List<PositionInfo>();
		}

		/// <summary>
		/// Labels and infos are paired by index, so both lists must be non-null and of equal length
		/// or a ChartErrorException is thrown.
		/// </summary>
		public static void _setLabelInfos(List<PieChartLabel> labels, List<PositionInfo> labelInfos)
		{
			bool cond = labels == null || labelInfos == null || labels.Count != labelInfos.Count;
			if (cond)
			{
				throw new ChartErrorException(ErrorCode.LabelInfoCountMismatch, new object[] { labels });
			}
			bool cond2 = labels == null;
			if (!cond2)
			{
				double count = labels.Count;
				int num = 0;
				while (num < count)
				{
					ArrayExtensions.Get(labels, num)._setLabelInfo(ArrayExtensions.Get(labelInfos, num));
					num++;
				}
			}
		}

		public static void _restoreLabels(List<PieChartLabel> labels, bool useBackup)
		{
			bool @internal = labels != null;
			if (@internal)
			{
				foreach (var label in labels)
				{
					label._restoreLabelInfo(useBackup);
				}
			}
		}

		/// <summary>
		/// Backtracking search. It works on a copy, so the caller's list is untouched, and it pops
		/// the last label as the one to move. The rest stay as obstacles and may be rearranged
		/// recursively.
		/// </summary>
		private bool _tryLayoutLabels(IRectangle viewRect, IPoint2 pieCenter, LayoutOptions layoutOption, bool isForward, List<PieChartLabel> labels, List<IPositionValidator> additionalBarriers, List<IPositionValidator> tmpBarriers, bool orionMode, bool keepOut = false)
		{
			var count = labels.Count;
			bool result = false;
			if (count <= 0)
			{
				return result;
			}
			labels = ArrayExtensions.slice(labels);
			PieChartLabel item = ArrayExtensions.RemoveLast(labels);
			bool flag = keepOut;
			_backupLabels(labels);
			// The connection point as "x, y" keys cacheFailedPoints, so a start point already
			// proven hopeless returns false without searching again.
			string pos = ArrayExtensions.Join(new List<double> { item.connectionPoint.x, item.connectionPoint.y }, ", ");
			if (ChartGeometryHelper.DictionaryContainsKey(item.cacheFailedPoints, pos) && DictionaryExtensions.get(item.cacheFailedPoints, pos))
			{
				return result;
			}
			List<PieChartLabel> list = new List<PieChartLabel> { item };
			_backupLabels(list);
			do
			{
				// The direction is flipped when the caller asked for keepOut. After the first
				// failed recursion, flag becomes true, so later attempts may accept an overlapping
				// position instead of demanding a clear one.
				PositionLabelResult layoutResult = this._tryLayoutLabel(viewRect, pieCenter, layoutOption, item, keepOut ? !isForward : isForward, labels, additionalBarriers, tmpBarriers, orionMode, flag);
				if (layoutResult.success)
				{
					return true;
				}
				if (labels.Count == 0)
				{
					return result;
				}
				// A Failed result means the location sequence is exhausted, so recursing would not
				// help; the moved label is restored and the loop stops.
				if (layoutResult.canRetry != true)
				{
					_restoreLabels(list, false);
					break;
				}
				// The moved label becomes a clockwise-order barrier, so the recursive layout of
				// the remaining labels cannot cross it.
				List<IPositionValidator> tmpBarriers2 = ArrayExtensions.concat(tmpBarriers, new IPositionValidator[]
				{
					new ClockwiseOrderPositionValidator(new List<PieChartLabel>
					{
						item
					})
				});
				bool flag2 = this._tryLayoutLabels(viewRect, pieCenter, layoutOption, isForward, labels, additionalBarriers, tmpBarriers2, orionMode, false);
				if (flag2)
				{
					return true;
				}
				DictionaryExtensions.set(item.cacheFailedPoints, pos, true);
				// _tryLayoutLabel may have committed a new connection point, so the key is rebuilt
				// before the next attempt and recorded as failed afterwards.
				pos = ArrayExtensions.Join(new List<double> { item.connectionPoint.x, item.connectionPoint.y }, ", ");
				flag = true;
			}
			while (labels.Count > 0);
			DictionaryExtensions.set(item.cacheFailedPoints, pos, true);
			// Remaining labels' failure caches are reset, because their failures were judged
			// against this label's positions, which are now abandoned.
			foreach (var label in labels)
			{
				label.cacheFailedPoints = new Dictionary<string, bool>();
			}
			_restoreLabels(labels, false);
			return result;
		}

		private static PieLabelInfo _createTryLabelPositionOption(PositionInfo posInfo, IRectangle viewRect, IPoint2 pieCenter, bool clockwise, LayoutOptions layoutOption)
		{
			return new PieLabelInfo
			{
				posInfo = posInfo,
				pieCenter = pieCenter,
				viewRect = viewRect,
				layoutOption = layoutOption,
				clockwise = clockwise
			};
		}

		/// <summary>
		/// Searches candidate locations produced by _getNextLocation, starting from the label's
		/// current polar position. The current position itself is skipped because the next location
		/// is fetched before the first test. A candidate must pass the fixed validators, then
		/// additionalBarriers, then tmpBarriers.
		/// </summary>
		private PositionLabelResult _tryLayoutLabel(IRectangle viewRect, IPoint2 pieCenter, LayoutOptions layoutOption, PieChartLabel label, bool isForward, List<PieChartLabel> labels, List<IPositionValidator> additionalBarriers, List<IPositionValidator> tmpBarriers, bool orionMode, bool keepOut)
		{
			List<IPositionValidator> barriers = new List<IPositionValidator>
			{
				new AngleFitPositionValidator(),
				new PieIntersectionPositionValidator(),
				new ViewRectanglePositionValidator()
			};
			PolarPoint loc = new PolarPoint();
			loc.point = label.connectionPoint;
			loc.radius = label.offsetRadius;
			loc.angle = label.labelAngle;
			loc = label._getNextLocation(layoutOption, loc, orionMode, isForward, viewRect);
			while (loc != null)
			{
				var loc_radius = loc.radius;
				var loc_angle = loc.angle;
				PositionInfo labelPosInfo = label._getLabelPositionEx(loc.point, loc_radius, loc_angle, pieCenter, viewRect, layoutOption);
				PieLabelInfo tryOption = _createTryLabelPositionOption(labelPosInfo, viewRect, pieCenter, isForward, layoutOption);
				if (label.validate(barriers, tryOption) && label.validate(additionalBarriers, tryOption) && label.validate(tmpBarriers, tryOption))
				{
					// Non-empty tmpBarriers come from recursion or PushLabel. The first valid
					// location is committed, and the label is reported Overlapped or Success
					// depending on intersection, both retryable.
					if (tmpBarriers.Count > 0)
					{
						label._updateLabelInformation(labelPosInfo.rotatedRectangle, loc_radius, loc_angle, labelPosInfo.linePoints, labelPosInfo.connectionPoint);
						PositionLabelResultCode resultCode;
						if (label.intersectWith(labelPosInfo, labels))
						{
							resultCode = PositionLabelResultCode.Overlapped;
						}
						else
						{
							resultCode = PositionLabelResultCode.Success;
						}
						return GeometryHelper.__getPositionlabelResult(resultCode, true);
					}
					// Otherwise the position must keep angular order. It is committed as Success
					// only when nothing intersects; under keepOut an intersecting position is
					// committed but reported Overlapped.
					if (label._isInOrder(labelPosInfo, labels, pieCenter, isForward))
					{
						if (label.intersectWith(labelPosInfo, labels) == false)
						{
							label._updateLabelInformation(labelPosInfo.rotatedRectangle, loc_radius, loc_angle, labelPosInfo.linePoints, labelPosInfo.connectionPoint);
							return GeometryHelper.__getPositionlabelResult(PositionLabelResultCode.Success, true);
						}
						if (keepOut)
						{
							label._updateLabelInformation(labelPosInfo.rotatedRectangle, loc_radius, loc_angle, labelPosInfo.linePoints, labelPosInfo.connectionPoint);
							return GeometryHelper.__getPositionlabelResult(PositionLabelResultCode.Overlapped, true);
						}
					}
				}
				loc = label._getNextLocation(layoutOption, loc, orionMode, isForward, viewRect);
			}
			// Failed with canRetry false tells _tryLayoutLabels that recursion is pointless.
			return GeometryHelper.__getPositionlabelResult(PositionLabelResultCode.Failed, false);
		}

		/// <summary>
		/// The backward list is reversed so labels nearest the middle are handled first. `list`
		/// holds labels already placed; allowedToUpdateItems starts with the middle label when one
		/// exists.
		/// </summary>
		private void _layoutLabelsByStep(IRectangle viewRect, IPoint2 pieCenter, LayoutOptions layoutOption, List<PieChartLabel> items, bool isForward, PieChartLabel targetItem, List<IPositionValidator> additionalBarriers)
		{
			bool success = false;
			List<PieChartLabel> candidates = null;
			items = ArrayExtensions.slice(items);
			if (isForward == false)
			{
				items.Reverse();
			}
			List<PieChartLabel> list = new List<PieChartLabel>();
			List<PieChartLabel> allowedToUpdateItems = new List<PieChartLabel>();
			if (targetItem != null)
			{
				ArrayExtensions.Append(allowedToUpdateItems, new PieChartLabel[] { targetItem });
			}
			List<PieChartLabel> layoutedSkippedItems = new List<PieChartLabel>();
			foreach (var label in items)
			{
				// A label that already clears every accepted label keeps its current position and
				// is accepted unchanged.
				if (allowedToUpdateItems.Count > 0 && label.intersectWith(label._getCurrentLabelInformation(), allowedToUpdateItems) == false)
				{
					ArrayExtensions.Append(allowedToUpdateItems, new PieChartLabel[] { label });
					ArrayExtensions.Append(list, new PieChartLabel[] { label });
					continue;
				}
				_backupLabels(list);
				candidates = new List<PieChartLabel>();
				candidates = ArrayExtensions.concat(candidates, list);
				candidates = ArrayExtensions.concat(candidates, new PieChartLabel[] { label });
				// First try moves only this label. If that fails, placed labels plus this one are
				// re-laid in the opposite direction with keepOut, and the label is restored with
				// success as useBackup.
				success = this._tryLayoutLabel(viewRect, pieCenter, layoutOption, label, isForward, list, additionalBarriers, new List<IPositionValidator>(), false, false).success;
				if (success == false)
				{
					_backupLabels(new List<PieChartLabel> { label });
					success = this._tryLayoutLabels(viewRect, pieCenter, layoutOption, !isForward, candidates, additionalBarriers, new List<IPositionValidator>(), false, true);
					_restoreLabels(new List<PieChartLabel> { label }, success);
				}
				if (success)
				{
					ArrayExtensions.Append(allowedToUpdateItems, new PieChartLabel[] { label });
					ArrayExtensions.Append(list, new PieChartLabel[] { label });
				}
				else
				{
					// Unplaceable labels are excluded from later overlap checks and pushes through
					// getItemsNeedConsiderCheck.
					label.skipProcess = true;
					ArrayExtensions.Append(layoutedSkippedItems, new PieChartLabel[] { label });
				}
				_restoreLabels(list, success);
			}
		}

		/// <summary>
		/// Odd counts use one middle label; e.g. count 5 gives index 2, before = 0–1, after = 3–4,
		/// with a LineOverlap barrier on it. Even counts place both central labels; e.g. count 4
		/// gives index 2, where items 1 and 2 are placed, before = 0–1, after = 2–3, and middleItem
		/// stays null.
		/// </summary>
		public void _spreadLabels(IRectangle viewRect, IPoint2 pieCenter, LayoutOptions layoutOption)
		{
			List<PieChartLabel> items = this.items();
			int count = items.Count;
			if (count <= 1)
			{
				return;
			}
			PieChartLabel middleItem = null;
			IPositionValidator barrier;
			List<PieChartLabel> before;
			List<PieChartLabel> after;
			if (count % 2 == 1)
			{
				int index = (int)((count - 1.0) / 2.0);
				middleItem = ArrayExtensions.Get(items, index);
				middleItem._layoutMiddleItemPosition(viewRect, pieCenter, layoutOption);
				barrier = new LineOverlapPositionValidator(middleItem);
				before = ArrayExtensions.slice(items, 0, index);
				after = ArrayExtensions.slice(items, index + 1);
			}
			else
			{
				int index = (int)(count / 2.0);
				ArrayExtensions.Get(items, index - 1)._layoutMiddleItemPosition(viewRect, pieCenter, layoutOption);
				ArrayExtensions.Get(items, index)._layoutMiddleItemPosition(viewRect, pieCenter, layoutOption);
				barrier = new ConnectionSidePositionValidator(ArrayExtensions.Get(items, index).startAngle());
				before = ArrayExtensions.slice(items, 0, index);
				after = ArrayExtensions.slice(items, index);
			}
			this._layoutLabelsByStep(viewRect, pieCenter, layoutOption, before, false, middleItem, new List<IPositionValidator>
			{
				barrier
			});
			// The forward side also gets ForwardOrderPositionValidator over the before labels, so
			// it keeps order relative to the side already done.
			this._layoutLabelsByStep(viewRect, pieCenter, layoutOption, after, true, middleItem, new List<IPositionValidator>
			{
				barrier,
				new ForwardOrderPositionValidator(before)
			});
		}

		/// <summary>
		/// The edge label is the first considered label going forward and the last going backward.
		/// Its target angle must stay within angleRange centred on its own angle(). Example: angle
		/// 1.0 and range 0.6 allow [0.7, 1.3]; labelAngle 1.2 pushed forward by 0.2 gives 1.4, so
		/// the method returns false.
		/// </summary>
		public bool PushLabel(IRectangle viewRect, IPoint2 pieCenter, LayoutOptions layoutOption, bool isForward, double pushAngle, List<IPositionValidator> barriers, PieSlice group)
		{
			List<PieChartLabel> items = this.getItemsNeedConsiderCheck();
			double count = items.Count;
			PieChartLabel edgeItem = ArrayExtensions.Get(items, isForward ? 0.0 : (count - 1.0));
			double targetAngle = edgeItem.labelAngle + (isForward ? pushAngle : (-pushAngle));
			double halfRange = layoutOption.angleRange / 2.0;
			double centerAngle = edgeItem.angle();
			double minAngle = centerAngle - halfRange;
			double maxAngle = centerAngle + halfRange;
			bool cond = GeometryHelper.__isFitAngle(targetAngle, minAngle, maxAngle);
			if (!cond)
			{
				return false;
			}
			List<IPositionValidator> members = new List<IPositionValidator>
			{
				new AngleOffsetPositionValidator(edgeItem.connectionPoint.clone(), pushAngle)
			};
			if (isForward == false)
			{
				ArrayExtensions.Append(members, new IPositionValidator[] { new IntersectingPositionValidator(group) });
			}
			// Going forward, the list is reversed so the edge label ends up last, which is the
			// label _tryLayoutLabels pops and moves first.
			items = ArrayExtensions.slice(items);
			if (isForward)
			{
				items.Reverse();
			}
			List<IPositionValidator> tmpBarriers = new List<IPositionValidator>();
			// The validators go in the tmpBarriers position and an empty list goes in
			// additionalBarriers. Because tmpBarriers is then non-empty, _tryLayoutLabel accepts
			// the first valid location instead of requiring order.
			return this._tryLayoutLabels(viewRect, pieCenter, layoutOption, isForward, items, tmpBarriers, ArrayExtensions.concat(members, barriers), true, false);
		}
	}
}
