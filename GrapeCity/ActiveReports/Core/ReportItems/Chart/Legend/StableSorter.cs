using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	// <summary>
	// Provides a wrapper around a comparison function or Comparison.
	// </summary>
	internal class DelegateComparer<T> : IComparer<T>, System.Collections.IComparer {
	
		readonly Func<T, T, double> comparison;
		readonly Comparison<T> _comparison;
		readonly System.Collections.IComparer _comparer;
	
		public DelegateComparer(Func<T, T, double> comparison) {
			if (comparison == null)
				throw new ArgumentNullException(nameof(comparison));
	
			this.comparison = comparison;
		}
	
		public DelegateComparer(Comparison<T> comparison) {
			if (comparison == null)
				throw new ArgumentNullException(nameof(comparison));
	
			this._comparison = comparison;
		}
	
		#region IComparer<T> Members
	
		public int Compare(T x, T y) {
			double retVal = 0;
			if (comparison != null)
				retVal = comparison(x, y);
			else if (_comparison != null)
				retVal = _comparison(x, y);
			else if (_comparer != null)
				retVal = _comparer.Compare(x, y);
			if (retVal > 0)
				return 1;
	
			if (retVal < 0)
				return -1;
	
			return 0;
		}
	
		#endregion
	
		public int CompareObjects(object a, object b) {
			return this.Compare((T)a, (T)b);
		}

		int System.Collections.IComparer.Compare(object a, object b) {
			return CompareObjects(a, b);
		}
	}
	
	/// <summary>
	/// Provides the mothed that sorts any List<T> using the merge-sort algorithm,
	/// which is a stable sorting algorithm.
	/// </summary>
	internal class MergeSorter<T> {
	
		IComparer<T> comparer;
		public MergeSorter(IComparer<T> comparer) {
			if(comparer == null) throw new ArgumentNullException(nameof(comparer));
			this.comparer = comparer;
		}
	
		public void Sort(List<T> a) {
			if (a == null || a.Count <= 1)
				return;
	
			List<T> b = new List<T>(a.Count);
	
			ArrayExtensions.setLength(b, a.Count);
	
			MergeSort(a, b, 0, a.Count - 1);
		}
	
		void MergeSort(List<T> b, List<T> c, int left, int right) {
			if (left >= right) return;
			// middle divides the array into two parts
			int middle = left + (right - left) / 2;
	
			// recursively divides each subarray into smaller subarrays
			MergeSort(b, c, left, middle);
			MergeSort(b, c, middle + 1, right);
			Merge(b, c, left, middle, right);
		}
	
		void Merge(List<T> b, List<T> c, int left, int middle, int right) {
			int end1 = middle;
			int begin2 = middle + 1;
	
			int size = right - left + 1;
	
			int i = left, j = begin2;
			int k = left;
	
			//2-way merge:
			while (i <= end1 && j <= right) {
				if (comparer.Compare(b[j], b[i]) < 0)
					c[k++] = b[j++];
				else
					c[k++] = b[i++];
			}
	
			//Dump remaining items in the first half:
			Copy(b, i, c, k, end1 - i + 1);
	
			//Dump remaining items in the second half:
			Copy(b, j, c, k, right - j + 1);
	
			//Copy complete sorted list back to original list:
			Copy(c, left, b, left, size);
		}
	
		void Copy(List<T> src, int frmIndex, List<T> des, int toIndex, int size) {
			for (int si = 0; si < size; si++)
				des[toIndex + si] = src[frmIndex + si];
		}
	}
}
