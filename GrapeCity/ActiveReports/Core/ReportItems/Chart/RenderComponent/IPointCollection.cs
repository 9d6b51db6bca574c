using System.Collections;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent
{
	/// <summary>
	/// Interface for collection of points
	/// </summary>
	public interface IPointCollection<T> : IEnumerable<T>
	{
		/// <summary>
		/// Instance index for current collection.
		/// </summary>
		/// <param name="series">seria index</param>
		/// <param name="category">category index</param>
		/// <returns></returns>
		T this[int series, int category] { get; }
	}
}
