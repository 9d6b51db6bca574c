/*
 * Merged legend that also holds typed legend item data and a map from chart values to point views.
 * Both collections start empty after the base constructor has merged the two source legends.
 * _items exposes the typed items as a list of ILegendItemData.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	#region LegendItemCollection

	/// <summary>
	/// 通过数据点表示图例项
	/// </summary>
	/// <typeparam name="T0">数据点的类型参数声明</typeparam>
	internal abstract class LegendItemCollection<T0> : LegendBase3, IItemizedLegend, IItemizedLegendDataModel, ILegend, IInterfaceQueryable
        where T0: ILegendItemData 
	{
		#region 属性LegendItemCollection.__items
		/// <summary>
		/// 创建数据点的实例的集合
		/// </summary>
        public List<T0> __items { get; set; }
		#endregion 属性LegendItemCollection.__items

		#region 属性LegendItemCollection._dataPointKeysMap
		/// <summary>
		/// 数据点集合的访问器
		/// </summary>
        public BucketDictionary<ChartValue, List<IPointView2>> _dataPointKeysMap { get; private set; }
		#endregion 属性LegendItemCollection._dataPointKeysMap

		#region 方法LegendItemCollection.LegendItemCollection
		/// <summary>
		/// 创建一个通过数据点表示图例项的实例
		/// </summary>
		/// <param name="first">执行合并操作的第一个图例</param>
		/// <param name="second">执行合并操作的第二个图例</param>
		public LegendItemCollection(ILegend first, ILegend second) : base(first, second)
		{
			__items = new List<T0>();
			// Keyed by ChartValue, with each bucket listing point views; it is created empty and
			// nothing in this class adds to it.
			_dataPointKeysMap = new BucketDictionary<ChartValue, List<IPointView2>>();
        }
		#endregion 方法LegendItemCollection.LegendItemCollection

		#region 方法LegendItemCollection._items
		/// <summary>
		/// 获取所有的图例项
		/// </summary>
		/// <returns>所有图例项的列表</returns>
		public List<ILegendItemData> _items()
		{
            // Converts the typed list through ArrayExtensions.asArray so callers see the base item
            // interface.
            return ArrayExtensions.asArray<ILegendItemData>(__items);
		}
		#endregion 方法LegendItemCollection._items
	}
	#endregion 类LegendItemCollection
}
