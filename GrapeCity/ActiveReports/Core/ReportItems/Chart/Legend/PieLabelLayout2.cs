/*
 * Places pie chart data labels so that labels of neighbouring slices do not overlap. The
 * constructor captures the plotter rectangle, whose center serves as the pie center, and builds
 * angle and radius options once. `_layoutDataLabelViewList` sorts the views, wraps the visible
 * ones in `PieChartLabel` and lets each pick a smart position. It then groups the angle-sorted
 * labels that have one particular position into `PieSlice` groups of intersecting neighbours. Each
 * group is spread, and adjacent groups that still overlap are pushed apart. Finally the result is
 * written back to every label view, which is then laid out.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
	using System.Collections.Generic;

	/// <summary>
	/// The implementation of the <see cref="LabelLayoutBase{TPlotter}"/> class for the pie plotter
	/// </summary>
	/// <typeparam name="TPlotter">The type of the plotter</typeparam>
	internal class PieLabelLayout2<TPlotter> : LabelLayoutBase<TPlotter> where TPlotter : BarPlotView {
		private readonly IRectangle viewRectangle;
		private readonly LayoutOptions options;

		public PieLabelLayout2(TPlotter plotter) : base(plotter) {
			this.viewRectangle = plotter._rectangle();
			this.options = this.CreateOptions();
		}

		/// <summary>
		/// Every angle option is multiplied by PI divided by an embedded constant, converting it to
		/// radians. The radius step, normalize unit and line width are used as read.
		/// </summary>
		private LayoutOptions CreateOptions() {
			double angleStep = EmbeddedArrays.GetDouble(24);
			double pushAngleStep = EmbeddedArrays.GetDouble(28);
			double angleRange = EmbeddedArrays.GetDouble(23);
			double radiusStep = EmbeddedArrays.GetDouble(26);
			double pointNormalizeUnit = EmbeddedArrays.GetDouble(1);
			double horizontalLineWidth = EmbeddedArrays.GetDouble(28);
			double toRadians = MathHelper.PI / EmbeddedArrays.GetDouble(19);
			return new LayoutOptions {
				angleStep = angleStep * toRadians,
				pushAngleStep = pushAngleStep * toRadians,
				angleRange = angleRange * toRadians,
				radiusStep = radiusStep,
				pointNormalizeUnit = pointNormalizeUnit,
				horizontalLineWidth = horizontalLineWidth
			};
		}

		public IRectangle _viewRect() {
			return this.viewRectangle;
		}

		public IPoint2 _pieCenter() {
			return this.viewRectangle.center;
		}

		public override void _layoutDataLabelViewList(IChartRenderer renderer, List<ILabelView> labelViews, IRenderContext context) {
			// Orders the views by the sweep angle of their donut point view, using the difference
			// of the two angles as the comparison result.
			labelViews.SortWith((x, y) => ((DonutPointView)((IDataPointLabelView)x)._getPointView())._getSweepAngle() - ((DonutPointView)((IDataPointLabelView)y)._getPointView())._getSweepAngle());

			var labels = new List<PieChartLabel>();
			foreach (var labelView in labelViews) {
				var label = this.CreateLabel(labelView);
				if (label == null) continue;
				// The label is appended before `_setSmartLabelPosition` runs, so the list it
				// receives holds this label and every label placed before it.
				labels.Append(new[] { label });
				label._setSmartLabelPosition(renderer, labels);
			}

			// Only labels with one specific position take part in spreading. `ApplyLabelLayout`
			// still receives the full list, so the other labels keep their smart position.
			var positionedLabels = this.GetPositionedLabels(labels);

			this.SpreadLabels(positionedLabels);
			this.ApplyLabelLayout(renderer, labels, context);
		}

		private PieChartLabel CreateLabel(ILabelView labelView) {
			var pointView = ((IDataPointLabelView)labelView)._getPointView();
			// Views whose point is not visible yield null, and the caller skips them.
			if (!pointView._isVisible()) return null;
			return new PieChartLabel(labelView as ChartDataPoint);
		}

		private List<PieChartLabel> GetPositionedLabels(List<PieChartLabel> labels) {
			var filtered = labels.filter(x => (int)x._getLabelPosition() == EmbeddedArrays.GetInt(14));
			// Sorting by angle makes neighbour tests in `GroupSlices` follow the angular order
			// around the pie.
			var sorted = filtered.SortWith((x, y) => x.angle() - y.angle());
			return sorted;
		}

		/// <summary>
		/// Separates the labels of two neighboring pie slices
		/// by pushing them apart in small angle steps until they no longer overlap.
		/// </summary>
		protected void ResolveOverlapPair(PieSlice first, PieSlice second, List<PieSlice> slices, LayoutOptions layoutOptions) {
			// The group with fewer labels, or on a tie the smaller sweep, is the one to push
			// first. The two groups are pushed in opposite directions: if `first` has 2 labels and
			// `second` has 3, `first` moves with `clockwise` false and `second` with true.
			PieSlice smaller, larger;
			bool clockwise;
			var firstCount = first.items().Count;
			var secondCount = second.items().Count;
			if (firstCount < secondCount || firstCount == secondCount && first.sweep() < second.sweep()) {
				smaller = first;
				larger = second;
				clockwise = false;
			} else {
				smaller = second;
				larger = first;
				clockwise = true;
			}

			var smallerPushed = true;
			var largerPushed = true;
			var step = EmbeddedArrays.GetDouble(1);
			var angleRange = layoutOptions.angleRange;
			List<PositionInfo> smallerInfos = null;
			List<PositionInfo> largerInfos = null;
			var smallerActive = true;
			var largerActive = true;

			// Each pass pushes by `step` times `pushAngleStep`, a larger angle every pass. The
			// loop ends when that angle exceeds `angleRange`, when a push clears the overlap, or
			// when neither group can move any further.
			do {
				var angle = step * layoutOptions.pushAngleStep;
				if (angle > angleRange) break;

				if (smallerActive) {
					PieSlice._backupLabels(smaller.items());

					// Once the other group has stopped moving, a validator built from its labels
					// is handed to `PushLabel` to constrain this push.
					List<IPositionValidator> validators;
					if (!largerActive) validators = new List<IPositionValidator> { new ClockwiseOrderPositionValidator(larger.items()) };
					else validators = new List<IPositionValidator>();

					smallerPushed = smaller.PushLabel(this._viewRect(), this._pieCenter(), layoutOptions, clockwise, angle, validators, smaller.getPrevious(slices));
					if (smallerPushed) {
						if (!first._isOverlapWith(second, true)) break;
						smallerInfos = PieSlice._getLabelInformations(smaller.items());
					} else {
						smallerActive = false;
						if (largerActive)
							if (smallerInfos != null)
								PieSlice._setLabelInfos(smaller.items(), smallerInfos);
					}
				}

				if (largerActive) {
					PieSlice._backupLabels(larger.items());

					List<IPositionValidator> validators;
					if (!smallerActive) validators = new List<IPositionValidator> { new ClockwiseOrderPositionValidator(smaller.items()) };
					else validators = new List<IPositionValidator>();

					largerPushed = larger.PushLabel(this._viewRect(), this._pieCenter(), layoutOptions, !clockwise, angle, validators, larger.getPrevious(slices));
					if (largerPushed) {
						if (!first._isOverlapWith(second, true)) break;
						largerInfos = PieSlice._getLabelInformations(larger.items());
					} else {
						largerActive = false;
						if (smallerActive)
							if (largerInfos != null)
								PieSlice._setLabelInfos(larger.items(), largerInfos);
					}
				}

				// Groups still moving are restored with false before the next, wider push.
				if (smallerActive) PieSlice._restoreLabels(smaller.items(), false);
				if (largerActive) PieSlice._restoreLabels(larger.items(), false);

				step += EmbeddedArrays.GetDouble(1);
			} while (smallerActive || largerActive);

			// Both flags start true, so if the first angle already exceeds the range, the final
			// restore receives true.
			var pushed = smallerPushed || largerPushed;

			PieSlice._restoreLabels(smaller.items(), pushed);
			PieSlice._restoreLabels(larger.items(), pushed);
		}

		private void SpreadLabels(List<PieChartLabel> labels) {
			var slices = this.GroupSlices(labels);
			var viewRect = this._viewRect();
			var center = this._pieCenter();
			// The copy taken before spreading is what `getPrevious` searches when a group is
			// pushed.
			var originalSlices = slices.slice();

			foreach (var slice in slices)
				slice._spreadLabels(viewRect, center, this.options);

			if (slices.Count > 1) {
				PieSlice previous = null;
				// The first group is appended again so the last-to-first pair is also checked.
				// With groups A, B and C the pairs are (A,B), (B,C) and (C,A).
				foreach (var slice in new List<PieSlice>().concat(slices).concat(new[] { slices.Get(0) })) {
					if (previous != null)
						if (previous._isOverlapWith(slice, true))
							this.ResolveOverlapPair(previous, slice, originalSlices, this.options);
					previous = slice;
				}
			}
		}

		private void ApplyLabelLayout(IChartRenderer renderer, List<PieChartLabel> labels, IRenderContext context) {
			foreach (var dataLabelView in labels) {
				dataLabelView._dataLabelView().linePoints = dataLabelView.linePoints;
				var rotated = dataLabelView._getRotatedRectangle();
				dataLabelView._dataLabelView()._setTextAngle(rotated.angle);
				dataLabelView._dataLabelView()._setTextLocation(rotated.center);
				// The bounds' corner is offset from the rotated center by the width and height,
				// each divided by an embedded constant.
				var bounds = GeometryFactory.buildRectangle(rotated.center.x - rotated.size.width / EmbeddedArrays.GetDouble(24), rotated.center.y - rotated.size.height / EmbeddedArrays.GetDouble(24), rotated.size.width, rotated.size.height);
				dataLabelView._dataLabelView()._layout(renderer, bounds, context);
			}
		}

		private List<PieSlice> GroupSlices(List<PieChartLabel> labels) {
			double count = labels.Count;
			var slices = new List<PieSlice>();
			// The count is compared with embedded constants to choose between grouping, one slice
			// holding every label, or no slice at all.
			if (count > EmbeddedArrays.GetDouble(1)) {
				var group = new List<PieChartLabel>();
				for (var index = 0; index < count; index++) {
					var label = labels.Get(index);
					group.Append(new[] { label });
					// A group closes when a label does not intersect the label returned by
					// `getNext`. For A, B, C, D where only A–B and C–D intersect, this gives [A,B]
					// and [C,D].
					if (!GeometryHelper2._whetherIntersect(label._getRotatedRectangle(), label.getNext(labels)._getRotatedRectangle())) {
						slices.Append(new[] { new PieSlice(group) });
						group = new List<PieChartLabel>();
					}
				}
				if (group.Count > 0) {
					if (slices.Count > 0) {
						// A trailing open group is merged in front of the first slice. If D also
						// intersected its next label, [C,D] would replace [A,B] as [C,D,A,B].
						group = group.concat(slices.Get(0).items());
						slices.Set(0, new PieSlice(group));
					} else {
						// If no break was found, all labels form a single slice.
						return new List<PieSlice> {
							new PieSlice(labels)
						};
					}
				}
			} else if (count > EmbeddedArrays.GetDouble(0)) {
				slices.Append(new[] { new PieSlice(labels) });
			}
			return slices;
		}
	}
}
