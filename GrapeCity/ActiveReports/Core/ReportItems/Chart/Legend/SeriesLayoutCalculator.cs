/*
 * Lays out chart plots in a grid inside a bounding rectangle. _analyse scans the row and column
 * settings of every plot to size the grid. It then asks ComputeSizes to split the width and height
 * of the bounds across columns and rows, using the layout's columnWidths and rowHeights options.
 * Each plot then gets a rectangle offset by the sizes of the cells before it. ComputeSizes mixes
 * fixed sizes with weighted shares of the leftover space, and HasFlexibleSize decides whether slot
 * 0 is forced into a weighted share.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
internal class SeriesLayoutCalculator
{
	private readonly IPlotAreaLayout layout;

	public SeriesLayoutCalculator(IPlotAreaLayout layout)
	{
		this.layout = layout;
	}

	protected IPlotAreaLayout GetLayoutOptions()
	{
		return layout;
	}

	/// <summary>
	/// Plots with no row or column use EmbeddedArrays.GetDouble(0) in its place, both when counting
	/// the grid and when positioning.
	/// </summary>
	public void _analyse(List<IChartPlot> plots, IRectangle bounds)
	{
		double rowCount = EmbeddedArrays.GetDouble(2);
		double columnCount = EmbeddedArrays.GetDouble(2);
		foreach (IChartPlot plot in plots)
		{
			PlotAreaConfig option = plot._getDefinition()._plotAreaOption;
			int? value = option.column;
			double column = value.HasValue ? value.Value : EmbeddedArrays.GetDouble(0);
			value = option.row;
			double row = value.HasValue ? value.Value : EmbeddedArrays.GetDouble(0);
			// Each count starts from a stored constant; while it is NaN it is replaced by the
			// plot's value, and afterwards values are combined with MathHelper.huv.
			columnCount = NumberUtil.isNaN(columnCount) ? column : MathHelper.huv(columnCount, column);
			rowCount = NumberUtil.isNaN(rowCount) ? row : MathHelper.huv(rowCount, row);
		}
		// If either count is still NaN after the scan, the method returns early and no plot gets a
		// rectangle.
		if (NumberUtil.isNaN(rowCount) || NumberUtil.isNaN(columnCount))
		{
			return;
		}
		rowCount += EmbeddedArrays.GetDouble(1);
		columnCount += EmbeddedArrays.GetDouble(1);
		IPlotAreaLayout areaLayout = layout;
		// A null layout or a null list gives an empty option list, so every slot is then sized by
		// the fallbacks in ComputeSizes.
		List<ValueOption> columnOptions = (areaLayout != null && areaLayout.columnWidths != null) ? areaLayout.columnWidths : new List<ValueOption>();
		List<ValueOption> rowOptions = (areaLayout != null && areaLayout.rowHeights != null) ? areaLayout.rowHeights : new List<ValueOption>();
		List<double> widths = ComputeSizes(bounds.width, columnCount, columnOptions);
		List<double> heights = ComputeSizes(bounds.height, rowCount, rowOptions);
		foreach (IChartPlot plot in plots)
		{
			PlotAreaConfig option = plot._getDefinition()._plotAreaOption;
			int? value = option.row;
			double row = value.HasValue ? value.Value : EmbeddedArrays.GetDouble(0);
			value = option.column;
			double column = value.HasValue ? value.Value : EmbeddedArrays.GetDouble(0);
			// The left offset adds the widths of the columns before the plot's own. For example,
			// widths 100, 200 and 300 with column 2 add 100 and 200, while later columns add only
			// GetDouble(0). The top offset is built the same way from heights and the row.
			double left = EmbeddedArrays.GetDouble(0);
			for (int index = EmbeddedArrays.GetInt(0); index < widths.Count; index += EmbeddedArrays.GetInt(1))
			{
				double size = ArrayExtensions.Get<double>(widths, index);
				left += index < column ? size : EmbeddedArrays.GetDouble(0);
			}
			double top = EmbeddedArrays.GetDouble(0);
			for (int index = EmbeddedArrays.GetInt(0); index < heights.Count; index += EmbeddedArrays.GetInt(1))
			{
				double size = ArrayExtensions.Get<double>(heights, index);
				top += index < row ? size : EmbeddedArrays.GetDouble(0);
			}
			value = option.column;
			double? columnIndex = value.HasValue ? (double?)value.GetValueOrDefault() : null;
			value = option.row;
			double? rowIndex = value.HasValue ? (double?)value.GetValueOrDefault() : null;
			// The rectangle is shifted by the origin of the bounds and takes its width and height
			// from the entries for the plot's own column and row, looked up with the nullable
			// indexes from its options.
			plot._setRectangle(GeometryFactory.buildRectangle(bounds.left + left, bounds.top + top, ArrayExtensions.Get<double>(widths, columnIndex), ArrayExtensions.Get<double>(heights, rowIndex)));
		}
	}

	/// <summary>
	/// Works in two passes. The first reserves one slot per index and sums the fixed sizes and
	/// weights, because the shared unit is known only once every weight is summed. The second
	/// overwrites each slot by index with its final size.
	/// </summary>
	private List<double> ComputeSizes(double total, double count, List<ValueOption> options)
	{
		List<double> sizes = new List<double>();
		double fixedTotal = EmbeddedArrays.GetDouble(0);
		double weightTotal = EmbeddedArrays.GetDouble(0);
		bool hasFlexible = HasFlexibleSize(options);
		// When count equals this constant, the whole total goes into a single slot and the options
		// are ignored.
		if (count == EmbeddedArrays.GetDouble(1))
		{
			AppendSingle(sizes, total);
			return sizes;
		}
		for (int index = EmbeddedArrays.GetInt(0); index < count; index += EmbeddedArrays.GetInt(1))
		{
			ValueOption option = null;
			if (index >= EmbeddedArrays.GetInt(0) && index < options.Count)
			{
				option = ArrayExtensions.Get<ValueOption>(options, index);
			}
			// When HasFlexibleSize reports no flexible entry, slot 0 is weighted by GetDouble(1)
			// whatever its option says, so weightTotal gets a share even if every option is fixed.
			if (!hasFlexible && index == 0)
			{
				AppendSingle(sizes, EmbeddedArrays.GetDouble(2));
				weightTotal += EmbeddedArrays.GetDouble(1);
				continue;
			}
			// Slots past the end of the options list, or with null options, get the same
			// GetDouble(1) weight as that forced slot 0.
			if (option == null)
			{
				AppendSingle(sizes, EmbeddedArrays.GetDouble(2));
				weightTotal += EmbeddedArrays.GetDouble(1);
			}
			else if ((int)option.Type == EmbeddedArrays.GetInt(14))
			{
				AppendSingle(sizes, (double)option.value);
				fixedTotal += (double)option.value;
			}
			else if ((int)option.Type == EmbeddedArrays.GetInt(24))
			{
				AppendSingle(sizes, EmbeddedArrays.GetDouble(2));
				weightTotal += (double)option.value;
			}
		}
		// Space left after the fixed sizes is shared by weight. For example, a total of 300 with
		// fixed sizes summing to 100 and weights summing to 4 gives a unit of 50, so a weight-3
		// slot gets 150.
		double unit = (total - fixedTotal) / weightTotal;
		for (int index = EmbeddedArrays.GetInt(0); index < count; index += EmbeddedArrays.GetInt(1))
		{
			ValueOption option = null;
			if (index >= EmbeddedArrays.GetInt(0) && index < options.Count)
			{
				option = ArrayExtensions.Get<ValueOption>(options, index);
			}
			if (!hasFlexible && index == 0)
			{
				ArrayExtensions.Set<double>(sizes, index, unit);
				continue;
			}
			if (option == null)
			{
				ArrayExtensions.Set<double>(sizes, index, unit);
			}
			else if ((int)option.Type == EmbeddedArrays.GetInt(14))
			{
				ArrayExtensions.Set<double>(sizes, index, (double)option.value);
			}
			else
			{
				ArrayExtensions.Set<double>(sizes, index, unit * (double)option.value);
			}
		}
		return sizes;
	}

	private static void AppendSingle(List<double> list, double value)
	{
		double[] values = new double[EmbeddedArrays.GetInt(1)];
		values[EmbeddedArrays.GetInt(0)] = value;
		ArrayExtensions.Append<double>(list, values);
	}

	/// <summary>
	/// Counts the non-null options of the fixed type, the code whose values ComputeSizes adds to
	/// fixedTotal. The result differs from the other branch only when every entry is fixed and the
	/// list has at least GetInt(1) entries.
	/// </summary>
	private bool HasFlexibleSize(List<ValueOption> options)
	{
		int fixedCount = EmbeddedArrays.GetInt(0);
		foreach (ValueOption option in options)
		{
			if (option != null && (int)option.Type == EmbeddedArrays.GetInt(14))
			{
				fixedCount += EmbeddedArrays.GetInt(1);
			}
		}
		if (fixedCount == options.Count && options.Count >= EmbeddedArrays.GetInt(1))
		{
			return EmbeddedArrays.GetInt(0) != 0;
		}
		return EmbeddedArrays.GetInt(1) != 0;
	}
}
}
