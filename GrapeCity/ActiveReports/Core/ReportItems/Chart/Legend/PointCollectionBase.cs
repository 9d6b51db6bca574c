/*
 * Base for lazily filled series-by-category point grids. Derived indexers compute a point, store
 * it with SetValue and read it back with GetValue. Values live in one flat array, laid out series
 * by series and allocated on first access.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class PointCollectionBase<T0> : IPointCollection<T0>
	{
		public int CategoryCount => _categoryCount;

		public int SeriesCount => _seriesCount;
		
		public PointCollectionBase(int series, int categoriesCount)
		{
			_categoryCount = categoriesCount;
			_seriesCount = series;
		}
		
		public abstract T0 this[int series, int category] { get; }

		protected T0 GetValue(int series, int category)
		{
			int num1 = GetIndex(series, category);
			return _items[num1];
		}

		protected void SetValue(int series, int category, T0 result)
		{
			int num1 = GetIndex(series, category);
			_items[num1] = result;
		}

		/// <summary>
		/// Yields cells series by series through the derived indexer. Enumerating therefore builds
		/// every point not yet cached, and it can yield null for cells a derived class cannot
		/// resolve.
		/// </summary>
		public IEnumerator<T0> GetEnumerator()
		{
			for (int index1 = 0; index1 < SeriesCount; ++index1)
			{
				for (int index2 = 0; index2 < CategoryCount; ++index2)
					yield return this[index1, index2];
			}
		}

		IEnumerator IEnumerable.GetEnumerator()
		{
			return GetEnumerator();
		}
		
		/// <summary>
		/// Row-major position: with 4 categories, series 2 and category 1 land at 2 * 4 + 1 = 9.
		/// The backing array is sized SeriesCount * CategoryCount when first needed.
		/// </summary>
		private int GetIndex(int series, int category)
		{
			if (series >= SeriesCount)
				throw new ArgumentOutOfRangeException(nameof(series));
			if (category >= CategoryCount)
				throw new ArgumentOutOfRangeException(nameof(category));
			int num = series * CategoryCount + category;
			if (_items == null)
			{
				_items = new T0[Capacity];
			}
			return num;
		}
		
		private int Capacity => CategoryCount * SeriesCount;

		private T0[] _items;
		
		private readonly int _categoryCount;
		
		private readonly int _seriesCount;
	}
}
