/*
 * Option enums for chart configuration: clipping, grouping, gradient geometry, color kinds,
 * alignment, labels, aggregates, axes, line shape, data types, funnels, animation, ordering, error
 * bars and annotations. Each is numbered from zero except GradientSideOrCorner, which starts at
 * 65536.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Canvas;
using GrapeCity.DataVisualization.Chart.Options;
using System;
using System.Collections.Generic;

namespace GrapeCity.DataVisualization.Options
{
	internal enum ClippingMode
	{
		None,
		Fit,
		Clip,
	}
	internal enum Group
	{
		Cluster,
		Stack,
		Mirror,
	}
	internal enum GradientExtentKeyword
    {
		ClosestSide,
		ClosestCorner,
		FarthestSide,
		FarthestCorner
    }
	internal enum GradientPositionKeyword
    {
		Center,
		Left,
		Right,
		Top,
		Bottom
    }
	internal enum GradientUnits
    {
		ObjectBoundingBox,
		UserSpaceOnUse
    }
	internal enum GradientFillDirection
	{
		Default,
		Radius,
		InnerRadius
	}
	/// <summary>
	/// Values run from 65536 to 65543, far above the small zero-based values of the other gradient
	/// enums.
	/// </summary>
	internal enum GradientSideOrCorner
	{
		ToLeft = 65536,
		ToRight,
		ToTop,
		ToBottom,
		ToLeftTop,
		ToRightTop,
		ToLeftBottom,
		ToRightBottom
	}

	/// <summary>
	/// Same order as the chart ColorType, so values 0 to 3 correspond numerically: linear, radial,
	/// CSS color, pattern.
	/// </summary>
	internal enum ColorOptionType
	{
		Linear,
		Radial,
		CssColor,
		Pattern,
	}
	internal enum ConcatType {
		Start,
		End,
		GroupStart,
		GroupEnd,
		Custom,
	}
	internal enum HAlign
	{
		Left,
		Center,
		Right
	}
	/// <summary>
	/// Same members and values as the chart definition LinePosition: Auto 0, Center 1.
	/// </summary>
	internal enum LinePosition
	{
		Auto,
		Center,
	}
	/// <summary>
	/// Shares Auto, Show and Hide at 0 to 2 with the definition enum, but has HideAll and Smart at
	/// 3 and 4 where that enum has Reposition at 3.
	/// </summary>
	internal enum OverlappingLabels
	{
		Auto,
		Show,
		Hide,
		HideAll,
		Smart
	}
	/// <summary>
	/// First is 0, so an unset field holds First rather than Sum.
	/// </summary>
	internal enum Aggregate {
		First,
		Sum,
		Count,
		Average,
		Max,
		Min,
		Range,
		StandardDeviation,
		Variance,
		PopulationStandardDeviation,
		PopulationVariance,
		CountOfAll,
		CountDistinct
	}
	/// <summary>
	/// None is 0, so the default is no axis position.
	/// </summary>
	internal enum AxisPosition {
		None,
		Near,
		Far
	}
	internal enum AxisMode {
		Cartesian,
		Radial,
		Polygonal,
	}
	internal enum LineAspect
	{
		Default,
		Spline,
		StepLeft,
		StepRight,
		StepCenter,
		BezierCurve,
	}
	internal enum DataType
	{
		Unknown,
		Object,
		String,
		Number,
		Boolean,
		Date,
		Array,
	}
	internal enum FunnelType
	{
		Default,
		EqualBar,
		Bar,
		Pyramid,
	}
	internal enum AnimationMode
	{
		All,
		Point,
		Group,
	}
	/// <summary>
	/// Linear and Swing, then In, Out and InOut variants for ten curve families, giving 32 members.
	/// </summary>
	internal enum AnimationEasing
	{
		Linear,
		Swing,
		EaseInQuad,
		EaseOutQuad,
		EaseInOutQuad,
		EaseInCubic,
		EaseOutCubic,
		EaseInOutCubic,
		EaseInQuart,
		EaseOutQuart,
		EaseInOutQuart,
		EaseInQuint,
		EaseOutQuint,
		EaseInOutQuint,
		EaseInSine,
		EaseOutSine,
		EaseInOutSine,
		EaseInExpo,
		EaseOutExpo,
		EaseInOutExpo,
		EaseInCirc,
		EaseOutCirc,
		EaseInOutCirc,
		EaseInBack,
		EaseOutBack,
		EaseInOutBack,
		EaseInBounce,
		EaseOutBounce,
		EaseInOutBounce,
		EaseInElastic,
		EaseOutElastic,
		EaseInOutElastic,
	}
	/// <summary>
	/// None is last here, at 2, while the definition SortType has None at 0, so converting between
	/// them by number would not keep meanings.
	/// </summary>
	internal enum OrderType {
		Ascending,
		Descending,
		None
	}
	internal enum ErrorBarErrorType
	{
		StandardDeviation,
		StandardError,
		Percentage,
		Fixed,
		Custom
	}

	internal enum ErrorBarOrientation
	{
		Auto,
		Horizontal,
		Vertical
	}

	internal enum ErrorBarDirection
	{
		Both,
		Plus,
		Minus
	}
	internal enum AnnotationAttachment
	{
		DataPoint,
		PlotCoordinate,
		ClientCoordinate
	}
	/// <summary>
	/// Mixes horizontal values (Center, Left, Right) with vertical values (Middle, Top, Bottom) in
	/// one enum.
	/// </summary>
	internal enum AnnotationAlign
	{
		Center,
		Left,
		Right,
		Middle,
		Top,
		Bottom,
	}
	internal enum AnnotationPosition
	{
		Center,
		Inside,
		Outside,
	}
	internal enum LinePlacement
	{
		Start,
		End,
		Center
	}
	/// <summary>
	/// Outside is 0 here and Auto comes last, unlike the definition TextPosition where Auto is 0.
	/// </summary>
	internal enum GCESPosition
	{
		Outside,
		Inside,
		Auto
	}
}
