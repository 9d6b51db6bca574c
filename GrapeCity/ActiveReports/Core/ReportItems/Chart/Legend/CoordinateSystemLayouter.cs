/*
 * Lays out a Cartesian chart's plot area and its axes inside given bounds. The public entry first
 * shrinks a copy of the bounds by the item's padding. It then measures the axes to find how much
 * more room their lines, other-side labels and end labels that hang past the plot edges need, and
 * shrinks the plot again by that amount. Each shrink also resets the scale range of every axis to
 * the view rectangle, so later measures read tick positions as pixel coordinates. Finally each
 * axis is placed beside the plot or on its crossing origin, and the view and content rectangles
 * are returned.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
	/// <summary>
	/// Holds no state between calls apart from the padded item; all geometry is recomputed from the
	/// bounds passed to each layout call.
	/// </summary>
	internal class CoordinateSystemLayouter : ICoordinateSystemLayoutPolicy {
		/// <summary>
		/// Source of the user padding; its padding option is read again on every layout call, so
		/// changes between calls take effect.
		/// </summary>
		private readonly IPaddedItem paddedItem;
		public CoordinateSystemLayouter(IPaddedItem item) {
            paddedItem = item;
		}
		/// <summary>
		/// True only for an axis positioned at the top whose labels are not placed outside. The
		/// measuring code uses this flag to choose the trigonometric term for the overflow of
		/// rotated end labels.
		/// </summary>
		private bool isTopAxis(IAxisView axis) {
	        var result = axis._position() == Position.Top;
	        var labels = axis._labels();
	        if (labels == AxisPosition.Outside) {
	            result = false;
	        }
	        return result;
		}
		/// <summary>
		/// Converts each padding side to pixels. A missing side counts as zero. A Relative side is
		/// a fraction of the rectangle's width (left, right) or height (top, bottom), and any other
		/// type is used as is. For example, a Relative left of 0.1 on a 400 wide rectangle gives
		/// 40. A null option gives all zeros.
		/// </summary>
		private LabelBounds getPadding(IRectangle rect, PaddingOption padding) {
			var result = new LabelBounds(0, 0, 0, 0);
			if (padding == null) {
				return result;
			}
			var leftType = padding.left != null ? padding.left.type : ValueOptionType.Implicit;
			var topType = padding.top != null ? padding.top.type : ValueOptionType.Implicit;
			var rightType = padding.right != null ? padding.right.type : ValueOptionType.Implicit;
			var bottomType = padding.bottom != null ? padding.bottom.type : ValueOptionType.Implicit;
			var left = padding.left != null ? padding.left.value : 0;
			var top = padding.top != null ? padding.top.value : 0;
			var right = padding.right != null ? padding.right.value : 0;
			var bottom = padding.bottom != null ? padding.bottom.value : 0;
			result.Left = leftType == ValueOptionType.Relative ? rect.width * left : left;
			result._right = rightType == ValueOptionType.Relative ? rect.width * right : right;
			result.Top = topType == ValueOptionType.Relative ? rect.height * top : top;
			result._bottom = bottomType == ValueOptionType.Relative ? rect.height * bottom : bottom;
			return result;
		}
		/// <summary>
		/// Maps the scale's start to the rectangle's bottom edge and its end to the top edge;
		/// applyPublic chooses between the scale's public and internal range setters.
		/// </summary>
		private void setVerticalRange(ILabelAxisView axis, IRectangle rect, bool applyPublic) {
			if (applyPublic) {
				axis._scaleModel._setRange(new List<double> {
					rect.bottom,
					rect.top
				});
			} else {
				axis._scaleModel._internalSetRange(new List<double> {
					rect.bottom,
					rect.top
				});
			}
		}
		/// <summary>
		/// Maps the scale's start to the left edge and its end to the right edge.
		/// </summary>
		private void setHorizontalRange(ILabelAxisView axis, IRectangle rect, bool applyPublic) {
			if (applyPublic) {
				axis._scaleModel._setRange(new List<double> {
					rect.left,
					rect.right
				});
			} else {
				axis._scaleModel._internalSetRange(new List<double> {
					rect.left,
					rect.right
				});
			}
		}
		/// <summary>
		/// Gives every axis of the view the same rectangle, so tick values on all vertical axes
		/// resolve to the same pixel span, and likewise for the horizontal ones.
		/// </summary>
		private void setAxesRange(ICartesianCoordinateSystemView view, IRectangle rect, bool applyPublic) {
			foreach (ILabelAxisView axis in view._getVerticalAxisViews()) {
				setVerticalRange(axis, rect, applyPublic);
			}
			foreach (ILabelAxisView axis in view._getHorizontalAxisViews()) {
				setHorizontalRange(axis, rect, applyPublic);
			}
		}
		/// <summary>
		/// Shrinks the rectangle in place. When the two paddings on one axis exceed its size, the
		/// size becomes zero and the edge moves back by half the excess, so the rectangle collapses
		/// to the midpoint of its padded edges. For example, left 0, width 100, padding left 70 and
		/// right 50 give width -20, so left becomes 70 - 10 = 60 and width 0.
		/// </summary>
		private void applyPadding(IRectangle rect, LabelBounds padding) {
			var left = rect.left + padding.Left;
			var width = rect.width - padding.Left - padding._right;
			if (width < 0) {
				left -= -width / 2;
				width = 0;
			}
			var top = rect.top + padding.Top;
			var height = rect.height - padding.Top - padding._bottom;
			if (height < 0) {
				top -= -height / 2;
				height = 0;
			}
			rect.left = left;
			rect.width = width;
			rect.top = top;
			rect.height = height;
		}
		/// <summary>
		/// Mutates contentRect and viewRect, so repeated calls on the same content rectangle add
		/// their paddings together. The view starts at the content's top-left corner. For a
		/// scrollable view its size is the content size divided by the view size factors; a 600
		/// wide content with a horizontal factor of 0.5 gives a 1200 wide view. Axis ranges are
		/// then set publicly from the view.
		/// </summary>
		private void applyLayout(ICartesianCoordinateSystemView view, IRectangle contentRect, IRectangle viewRect, LabelBounds padding) {
			applyPadding(contentRect, padding);
	        if (view._canScroll()) {
		        viewRect.left = contentRect.left;
		        viewRect.top = contentRect.top;
		        viewRect.width = contentRect.width / view._getHorizontalViewSize();
		        viewRect.height = contentRect.height / view._getVerticalViewSize();
		    } else {
		        viewRect.left = contentRect.left;
		        viewRect.width = contentRect.width;
		        viewRect.top = contentRect.top;
		        viewRect.height = contentRect.height;
			}
			setAxesRange(view, viewRect, true);
		}
		/// <summary>
		/// Linear, logarithmic and date-time scales report that their end labels may overflow the
		/// plot; category, implicit and any other types do not. The entry point uses this only to
		/// decide whether the end labels of horizontal axes are measured.
		/// </summary>
		private bool needsLabelOverflow(ILabelAxisView axis) {
			var scaleType = axis._getScaleType();
			switch (scaleType) {
				case ValueScaleType.Linear: {
						return true;
					}
				case ValueScaleType.Category: {
						return false;
					}
				case ValueScaleType.Logorithmic: {
						return true;
					}
				case ValueScaleType.DateTime: {
						return true;
					}
				case ValueScaleType.Implicit: {
						return false;
					}
			}
			return false;
		}
		/// <summary>
		/// Returns [line thickness, other-side label thickness]. The line thickness is the measured
		/// height capped at the suggested height, then replaced by a forced height if one is given,
		/// then capped by a forced maximum, so the maximum wins over a forced value. Without
		/// other-side labels the whole measured height counts as line and the label entry stays 0.
		/// </summary>
		private List<double> measureHorizontalAxis(ILabelAxisView axis, ISize size, IChartRenderer renderer) {
			double labelSize = 0;
			var lineSize = 0.0;
			IAxisSizeMeasure measure = default(IAxisSizeMeasure);
			var width = size.width;
			var height = axis._getSuggestHeight(size.height);
			measure = axis._measure(renderer, GeometryFactory.buildSize(width, height));
	        if (axis._hasOtherSide()) {
				lineSize = measure._linesSize.height > height ? height : measure._linesSize.height;
				labelSize = measure._lablesSize.height;
			} else {
				lineSize = measure._size.height > height ? height : measure._size.height;
			}
			var forceHeight = axis._getForceHeight(size.height);
			if (forceHeight != null) {
				lineSize = (double) forceHeight;
			}
			var forceMaxHeight = axis._getForceMaxHeight(size.height);
	        if (forceMaxHeight != null && lineSize > (double) forceMaxHeight) {
	            lineSize = (double) forceMaxHeight;
	        }
			return new List<double> {
				lineSize,
				labelSize
			};
		}
		/// <summary>
		/// Uses the same pairing as the horizontal measure, but the thickness comes from the height
		/// fields of the measure result. It is capped at the suggested width, then overridden by a
		/// forced width and capped by a forced maximum width.
		/// </summary>
		private List<double> measureVerticalAxis(ILabelAxisView axis, ISize size, IChartRenderer renderer) {
			double lineSize = 0;
			var labelSize = 0.0;
			IAxisSizeMeasure measure = default(IAxisSizeMeasure);
			var width = axis._getSuggestWidth(size.width);
			var height = size.height;
			measure = axis._measure(renderer, GeometryFactory.buildSize(width, height));
	        if (axis._hasOtherSide()) {
	            lineSize = measure._linesSize.height > width ? width : measure._linesSize.height;
	            labelSize = measure._lablesSize.height;
	        } else {
	            lineSize = measure._size.height > width ? width : measure._size.height;
	        }
	        var forceWidth = axis._getForceWidth(size.width);
			if (forceWidth != null) {
				lineSize = (double) forceWidth;
			}
	        var forceMaxWidth = axis._getForceMaxWidth(size.width);
	        if (forceMaxWidth != null && lineSize > (double) forceMaxWidth) {
	            lineSize = (double) forceMaxWidth;
	        }
			return new List<double> {
				lineSize,
				labelSize
			};
		}
		/// <summary>
		/// A missing cross axis, origin, or cross-axis minimum or maximum all count as not
		/// crossing.
		/// </summary>
		private bool isCrossingAxis(ILabelAxisView axis, ILabelAxisView crossAxis) {
			if (crossAxis == null) {
				return false;
			}
			var origin = axis._getAcutalOrigin();
			if (origin == null) {
				return false;
			}
			var minimum = crossAxis._scaleModel._minimum;
			var maximum = crossAxis._scaleModel._maximum;
			if (minimum == null || maximum == null) {
				return false;
			}
			var value = (double) origin;
			var min = (double) minimum;
			var max = (double) maximum;
			// An axis whose origin sits at the minimum of the cross axis while placed at the bottom,
			// or at the maximum while placed at the right, lies on the plot edge. It is treated as
			// not crossing, so the measuring code reserves its outside space.
			if (value == min && axis._position() == Position.Bottom) {
				return false;
			}
			if (value == max && axis._position() == Position.Right) {
				return false;
			}
			return true;
		}
        /// <summary>
        /// Works out how much room the horizontal axes need above and below the plot and, when
        /// measureLabels is set, to the left and right for their end labels. Each side of padding
        /// is raised to at least those amounts. For each axis, line and other-side label thickness
        /// on one side combine by maximum, and these per-axis values are summed. For example, two
        /// bottom axes with lines of 20 and 30, the second also with 25 of bottom labels, need 20 +
        /// 30 = 50.
        /// </summary>
        private void measureHorizontalAxes(IChartRenderer renderer, List<ILabelAxisView> axes, ILabelAxisView crossAxis, IRectangle bounds, IRectangle contentRect, IRectangle viewRect, LabelBounds padding, bool measureLabels) {
            // Measured along the view rectangle's width, which for a scrollable view can differ
            // from the content width.
            ISize size = GeometryFactory.buildSize(viewRect.width, bounds.height);
            double top = 0, bottom = 0;
            foreach (var axis in axes) {
                double lineSize = 0, labelSize = 0;
                var labelPosition = default(Position);
                var viewPosition = default(Position);
                {
                    List<double> sizes = measureHorizontalAxis(axis, size, renderer);
                    lineSize = sizes[0];
                    labelSize = sizes[1];
                    labelPosition = axis.getLabelPosition();
                    viewPosition = axis.getViewPosition();
                }
                var hasOtherSide = axis._hasOtherSide();
                var axisTop = 0.0;
                var axisBottom = 0.0;
                // A crossing axis sits inside the plot at its origin, so its line takes no room
                // outside the plot.
                if (isCrossingAxis(axis, crossAxis) == false) {
                    if (viewPosition == Position.Top) {
                        axisTop = lineSize;
                    } else if (viewPosition == Position.Bottom) {
                        axisBottom = lineSize;
                    }
                }
                // Other-side labels still take room outside the plot even for a crossing axis,
                // unless the axis spans both sides.
                if (hasOtherSide && viewPosition != Position.AcrossBothSide) {
                    if (labelPosition == Position.Top) {
                        axisTop = MathHelper.max(labelSize, axisTop);
                    } else if (labelPosition == Position.Bottom) {
                        axisBottom = MathHelper.max(labelSize, axisBottom);
                    }
                }
                top += axisTop;
                bottom += axisBottom;
            }
            // Taking the maximum with the existing value lets these thicknesses and the vertical
            // axes' end-label overflow share one margin instead of adding up.
            padding.Top = MathHelper.max(top, padding.Top);
            padding._bottom = MathHelper.max(bottom, padding._bottom);
            // This pass relies on the axis ranges already set from viewRect, so tick values are
            // pixel positions along the view.
            if (measureLabels) {
                var left = 0.0;
                var right = 0.0;
                foreach (var axis in axes) {
                    var labels = axis._majorTickLabelViews();
                    if (labels.Count == 0 || axis.getLabelPosition() == Position.AcrossBothSide ||
                        axis.getViewPosition() == Position.AcrossBothSide) {
                        continue;
                    }
                    var correctAngle = axis._getCorrectAngle();
                    var angle = correctAngle == null ? 0 : (double) correctAngle;
                    var count = labels.Count;
                    var reversed = axis._scaleModel._getReversed();
                    var isTop = isTopAxis(axis);
                    var sizes = measureHorizontalAxis(axis, size, renderer);
                    var labelArea = GeometryFactory.buildSize(size.width, sizes[0] + sizes[1]);
                    // With a reversed scale, the last label is the one at the left end.
                    var first = reversed ? labels[count - 1] : labels[0];
                    var firstSize = axis._measureLabelSize(renderer, labelArea, first);
                    var firstOverflow = 0.0;
                    // An unrotated label extends half its width past its tick. At angles between 0
                    // and 90 it extends by sine times height on a top axis, or by cosine times
                    // width otherwise. Other angles use half the height.
                    if (angle == 0) {
                        firstOverflow = firstSize.width / 2;
                    } else if (angle < 90 && angle > 0) {
                        firstOverflow = angle > 0 == isTop ? MathHelper.sin(HashHelper._degreeToRadian(MathHelper.abs(angle))) * firstSize.height : MathHelper.cos(HashHelper._degreeToRadian(MathHelper.abs(angle))) * firstSize.width;
                    } else {
                        firstOverflow = firstSize.height / 2;
                    }
                    // Only the part past the view's left edge counts: a 40 wide unrotated label
                    // whose tick lies 5 right of the edge overflows by 20 - 5 = 15. A negative
                    // result is dropped by the maximum with 0.
                    if (axis._scaleModel._value(first.tick) != null) {
                        firstOverflow -= ((double) axis._scaleModel._value(first.tick) - viewRect.left);
                    }
                    left = MathHelper.max(left, firstOverflow);
                    // The right-end label uses the complementary terms and subtracts its tick's
                    // distance to the view's right edge.
                    var last = reversed ? labels[0] : labels[count - 1];
                    var lastSize = axis._measureLabelSize(renderer, labelArea, last);
                    var lastOverflow = 0.0;
                    if (angle == 0) {
                        lastOverflow = lastSize.width / 2;
                    } else if (angle >= 90 || angle <= 0) {
                        lastOverflow = lastSize.height / 2;
                    } else {
                        lastOverflow = angle > 0 == isTop ? MathHelper.cos(HashHelper._degreeToRadian(MathHelper.abs(angle))) * lastSize.width : MathHelper.sin(HashHelper._degreeToRadian(MathHelper.abs(angle))) * lastSize.height;
                    }
                    if (axis._scaleModel._value(last.tick) != null) {
                        lastOverflow -= (viewRect.right - (double) axis._scaleModel._value(last.tick));
                    }
                    right = MathHelper.max(right, lastOverflow);
                }
                padding.Left = MathHelper.max(left, padding.Left);
                padding._right = MathHelper.max(right, padding._right);
            }
        }
		/// <summary>
		/// Vertical counterpart: stacks line and other-side label thicknesses to the left and right
		/// of the plot. When measureLabels is set, it adds the overflow of the end labels to the
		/// bottom and top padding. It always keeps the larger of the new and existing values.
		/// </summary>
		private void measureVerticalAxes(IChartRenderer renderer, List<ILabelAxisView> axes, ILabelAxisView crossAxis, IRectangle bounds, IRectangle contentRect, IRectangle viewRect, LabelBounds padding, bool measureLabels) {
			ISize size = GeometryFactory.buildSize(bounds.width, viewRect.height);
			double left = 0, right = 0;
			foreach (var axis in axes) {
				double lineSize = 0, labelSize = 0;
				Position viewPosition = default(Position), labelPosition = default(Position);
				{
					List<double> sizes = measureVerticalAxis(axis, size, renderer);
					lineSize = sizes[0];
					labelSize = sizes[1];
					labelPosition = axis.getLabelPosition();
					viewPosition = axis.getViewPosition();
				}
				var hasOtherSide = axis._hasOtherSide();
				var axisLeft = 0.0;
				var axisRight = 0.0;
				if (isCrossingAxis(axis, crossAxis) == false) {
					if (viewPosition == (Position.Left)) {
						axisLeft = lineSize;
					} else if (viewPosition == (Position.Right)) {
						axisRight = lineSize;
					}
				}
				if (hasOtherSide && viewPosition != (Position.AcrossBothSide)) {
					if (labelPosition == Position.Left) {
						axisLeft = MathHelper.max(labelSize, axisLeft);
					} else if (labelPosition == Position.Right) {
						axisRight = MathHelper.max(labelSize, axisRight);
					}
				}
				left += axisLeft;
				right += axisRight;
			}
			padding.Left = MathHelper.max(left, padding.Left);
			padding._right = MathHelper.max(right, padding._right);
			if (measureLabels) {
				var top = 0.0;
				var bottom = 0.0;
	            foreach (var axis in axes) {
	                var labels = axis._majorTickLabelViews();
	                if (labels.Count == 0 || axis.getLabelPosition() == Position.AcrossBothSide ||
	                    axis.getViewPosition() == Position.AcrossBothSide) {
	                    continue;
	                }
	                var correctAngle = axis._getCorrectAngle();
	                var angle = correctAngle == null ? 0 : (double) correctAngle;
	                var count = labels.Count;
	                var reversed = axis._scaleModel._getReversed();
	                var isTop = isTopAxis(axis);
	                var sizes = measureVerticalAxis(axis, size, renderer);
	                var labelArea = GeometryFactory.buildSize(sizes[0] + sizes[1], size.height);
	                // Because ranges run from bottom to top, the first label (the last when
	                // reversed) sits at the bottom end, and its overflow goes into the bottom
	                // padding.
	                var first = reversed ? labels[count - 1] : labels[0];
	                var firstSize = axis._measureLabelSize(renderer, labelArea, first);
	                var firstOverflow = 0.0;
	                // Unrotated labels overflow by half their height. Angles between 0 and 90 use
	                // cosine times height on a top axis, or sine times width otherwise. Other
	                // angles use half the width.
	                if (angle == 0) {
	                    firstOverflow = firstSize.height / 2;
	                } else if (angle < 90 && angle > 0) {
	                    firstOverflow = angle > 0 == isTop ? MathHelper.cos(HashHelper._degreeToRadian(MathHelper.abs(angle))) * firstSize.height : MathHelper.sin(HashHelper._degreeToRadian(MathHelper.abs(angle))) * firstSize.width;
	                } else {
	                    firstOverflow = firstSize.width / 2;
	                }
	                // Subtracts how far the tick lies above the view's bottom edge, leaving only
	                // the part that hangs below it.
	                if (axis._scaleModel._value(first.tick) != null) {
	                    firstOverflow -= ( viewRect.bottom - (double) axis._scaleModel._value(first.tick));
	                }
	                bottom = MathHelper.max(firstOverflow, bottom);
	                var last = reversed ? labels[0] : labels[count - 1];
	                var lastSize = axis._measureLabelSize(renderer, labelArea, last);
	                var lastOverflow = 0.0;
	                if (angle == 0) {
	                    lastOverflow = lastSize.height / 2;
	                } else if (angle >= 90 || angle <= 0) {
	                    lastOverflow = lastSize.width / 2;
	                } else {
	                    lastOverflow = angle > 0 == isTop ? MathHelper.sin(HashHelper._degreeToRadian(MathHelper.abs(angle))) * lastSize.width : MathHelper.cos(HashHelper._degreeToRadian(MathHelper.abs(angle))) * lastSize.height;
	                }
	                // Subtracts how far the top tick lies below the view's top edge.
	                if (axis._scaleModel._value(last.tick) != null) {
	                    lastOverflow -= ((double) axis._scaleModel._value(last.tick) - viewRect.top);
	                }
	                top = MathHelper.max(top, lastOverflow);
	            }
				padding.Top = MathHelper.max(top, padding.Top);
				padding._bottom = MathHelper.max(bottom, padding._bottom);
			}
		}
		/// <summary>
		/// Places one horizontal axis. The line goes at the pixel position of the axis origin on
		/// the cross axis when both exist; otherwise it goes just outside the content rectangle on
		/// the axis's side. Other-side labels always go just outside the content rectangle.
		/// Positions other than top and bottom leave the top at 0.
		/// </summary>
		private void layoutHorizontalAxis(IChartRenderer renderer, IRenderContext context, ILabelAxisView axis, IRectangle bounds, IRectangle contentRect, IRectangle viewRect, ILabelAxisView crossAxis) {
			// Uses the same size as the measuring pass, so the thickness matches the room reserved
			// there.
			var size = GeometryFactory.buildSize(viewRect.width, bounds.height);
			var lineSize = 0.0;
			var labelSize = 0.0;
			var origin = axis._getAcutalOrigin();
			{
				var sizes = measureHorizontalAxis(axis, size, renderer);
				lineSize = sizes[0];
				labelSize = sizes[1];
			}
			var hasOtherSide = axis._hasOtherSide();
			double? originValue = null;
			if (origin != null) {
				if (crossAxis != null) {
					originValue = crossAxis._scaleModel._value(origin);
				}
			}
			var axisRect = GeometryFactory.buildRectangle(viewRect.left, 0, viewRect.width, lineSize);
			var labelRect = hasOtherSide ? GeometryFactory.buildRectangle(viewRect.left, 0, viewRect.width, labelSize) : null;
			if (originValue != null) {
				var position = axis.getViewPosition();
				if (position == Position.Top) {
					// A top axis ends on the origin line and a bottom axis starts on it.
					axisRect.top = (double) originValue - lineSize;
				} else if (position == Position.Bottom) {
					axisRect.top = (double) originValue;
				}
			} else {
				var position = axis.getViewPosition();
				if (position == Position.Top) {
					axisRect.top = contentRect.top - lineSize;
				} else if (position == Position.Bottom) {
					axisRect.top = contentRect.bottom;
				}
			}
	        if (labelRect != null) {
	            var position = axis.getLabelPosition();
	            if (position == Position.Top) {
	                labelRect.top = contentRect.top - labelSize;
	            } else if (position == Position.Bottom) {
	                labelRect.top = contentRect.bottom;
	            }
	        }
	        // These context values are set only while the axis lays itself out and are cleared
	        // afterwards, so they do not carry over to the next axis.
	        context._lineCartesianCoordinateSystemContent = GeometryFactory.buildRectangle(viewRect.left, viewRect.top, viewRect.width, contentRect.height);
	        if (hasOtherSide) {
	            context._otherSideRect = labelRect;
	            axis._layout(renderer, axisRect, context);
	            context._otherSideRect = null;
	        } else {
	            axis._layout(renderer, axisRect, context);
	        }
	        context._lineCartesianCoordinateSystemContent = null;
		}
		/// <summary>
		/// Vertical counterpart that positions along x instead of y. The axis rectangle takes the
		/// view height as its width and the thickness as its height, the same frame in which the
		/// vertical measure reports thickness in height fields. Only its left edge is moved
		/// afterwards.
		/// </summary>
		private void layoutVerticalAxis(IChartRenderer renderer, IRenderContext context, ILabelAxisView axis, IRectangle bounds, IRectangle contentRect, IRectangle viewRect, ILabelAxisView crossAxis) {
			var size = GeometryFactory.buildSize(bounds.width, viewRect.height);
			var lineSize = 0.0;
			var labelSize = 0.0;
			var origin = axis._getAcutalOrigin();
			{
				var sizes = measureVerticalAxis(axis, size, renderer);
				lineSize = sizes[0];
				labelSize = sizes[1];
			}
			var hasOtherSide = axis._hasOtherSide();
			double? originValue = null;
			if (origin != null) {
				if (crossAxis != null) {
					originValue = crossAxis._scaleModel._value(origin);
				}
			}
			var axisRect = GeometryFactory.buildRectangle(0, viewRect.top, viewRect.height, lineSize);
			var labelRect = hasOtherSide ? GeometryFactory.buildRectangle(0, viewRect.top, viewRect.height, labelSize) : null;
			if (originValue != null) {
				var position = axis.getViewPosition();
				if (position == Position.Left) {
					axisRect.left = (double) originValue - lineSize;
				} else if (position == Position.Right) {
					axisRect.left = (double) originValue;
				}
			} else {
				var position = axis.getViewPosition();
				if (position == Position.Left) {
					axisRect.left = contentRect.left - lineSize;
				} else if (position == Position.Right) {
					axisRect.left = contentRect.right;
				}
			}
	        if (labelRect != null) {
	            var position = axis.getLabelPosition();
	            if (position == Position.Left) {
	                labelRect.left = contentRect.left - labelSize;
	            } else if (position == Position.Right) {
	                labelRect.left = contentRect.right;
	            }
	        }
	        // The content handed to the axis spans the content's full width but only the view's
	        // height.
	        context._lineCartesianCoordinateSystemContent = GeometryFactory.buildRectangle(viewRect.left, viewRect.top, contentRect.width, viewRect.height);
	        if (labelRect != null) {
	            context._otherSideRect = labelRect;
	            axis._layout(renderer, axisRect, context);
	            context._otherSideRect = null;
	        } else {
	            axis._layout(renderer, axisRect, context);
	        }
	        context._lineCartesianCoordinateSystemContent = null;
		}
		/// <summary>
		/// Non-Cartesian views get no layout (null). contentRect and viewRect start as copies of
		/// the bounds and are refined in place by each applyLayout; bounds itself is only read.
		/// </summary>
		public ICoordinateSystemLayout2 _layoutCoordinateSystem(IChartRenderer renderer, IRectangle bounds, IRenderContext context, ICoordinateSystemView view) {
			if (!(view is ICartesianCoordinateSystemView)) {
				return null;
			}
			var contentRect = bounds.clone();
			var viewRect = contentRect.clone();
			var cartesianView = view as ICartesianCoordinateSystemView;
			var horizontalAxes = ArrayExtensions.asArray<ILabelAxisView>(cartesianView._getHorizontalAxisViews());
			var verticalAxes = ArrayExtensions.asArray<ILabelAxisView>(cartesianView._getVerticalAxisViews());
			// Relative user padding is resolved against the full bounds, before any room is taken
			// for axes.
			var padding = getPadding(bounds, paddedItem.padding);
			applyLayout(cartesianView, contentRect, viewRect, padding);
                // Room for axes is collected separately and applied on top of the user padding.
                var axisPadding = new LabelBounds(0, 0, 0, 0);
                // With only horizontal axes there is no cross axis, so every horizontal axis
                // counts as not crossing.
                if (verticalAxes.Count == 0) {
                    if (horizontalAxes.Count != 0) {
                        if (needsLabelOverflow(ArrayExtensions.Get(horizontalAxes, 0))) {
                            measureHorizontalAxes(renderer, horizontalAxes, null, bounds, contentRect, viewRect, axisPadding, true);
                        } else {
                            measureHorizontalAxes(renderer, horizontalAxes, null, bounds, contentRect, viewRect, axisPadding, false);
                        }
                        applyLayout(cartesianView, contentRect, viewRect, axisPadding);
                    }
                } else if (horizontalAxes.Count == 0) {
                    // With only vertical axes, end labels are always measured.
                    measureVerticalAxes(renderer, verticalAxes, null, bounds, contentRect, viewRect, axisPadding, true);
                    applyLayout(cartesianView, contentRect, viewRect, axisPadding);
                } else {
                    // The vertical pass runs first, and its result is applied to a copy, so
                    // contentRect keeps only the user padding. Meanwhile viewRect and the axis
                    // ranges narrow, so the horizontal pass sees tick positions in the narrowed
                    // view. That pass merges into the same axisPadding by maximum, and the
                    // combined padding is applied once to contentRect.
                    var labelRect = contentRect.clone();
                    measureVerticalAxes(renderer, verticalAxes, ArrayExtensions.Get(horizontalAxes, 0), bounds, contentRect, viewRect, axisPadding, true);
                    applyLayout(cartesianView, labelRect, viewRect, axisPadding);
                    if (needsLabelOverflow(ArrayExtensions.Get(horizontalAxes, 0))) {
                        measureHorizontalAxes(renderer, horizontalAxes, ArrayExtensions.Get(verticalAxes, 0), bounds, labelRect, viewRect, axisPadding, true);
                    } else {
                        measureHorizontalAxes(renderer, horizontalAxes, ArrayExtensions.Get(verticalAxes, 0), bounds, labelRect, viewRect, axisPadding, false);
                    }
                    applyLayout(cartesianView, contentRect, viewRect, axisPadding);
                }
			// Axes are placed only after the final layout, each using the first axis of the other
			// direction as its cross axis.
			foreach (var axis in verticalAxes) {
				layoutVerticalAxis(renderer, context, axis, bounds, contentRect, viewRect, ArrayExtensions.Get(horizontalAxes, 0));
			}
			foreach (var axis in horizontalAxes) {
				layoutHorizontalAxis(renderer, context, axis, bounds, contentRect, viewRect, ArrayExtensions.Get(verticalAxes, 0));
			}
			// For a scrollable view the view rectangle can be larger than the content.
			return new CoordinateSystemLayoutResult(viewRect, contentRect);
		}
	}
}
