/*
 * Merges two legends into a single legend declaration. The constructor concatenates their labels
 * and collects their item definitions, the first legend's and then the second's, flattening
 * overlay legends. It also combines their kind flags with bitwise OR and keeps the legend options
 * and adopter of the first legend. Most queries, such as the visual type and color iterator, then
 * read the first collected definition, while _findRelatedPlotViews uses all of them to select
 * matching plot views. _init delegates to whichever built-in legend initializer is found for the
 * plot's plugins.
 */
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	#region 类LegendBase3

	/// <summary>
	/// 表示声明图例
	/// </summary>
	internal abstract class LegendBase3 : IOverlayLegendDefinitions, ILegend, IInterfaceQueryable, IColorIteratorProvider
	{
        #region 属性LegendBase3._definitions
        /// <summary>
        /// 获取图例声明的集合
        /// </summary>
        public List<ILegendItem> _definitions { get; private set; }
        #endregion 属性LegendBase3._definitions

        #region 属性LegendBase3._labels
        /// <summary>
        /// 图例创建时使用的标签
        /// </summary>
        public List<string> _labels { get; private set; }
        #endregion 属性LegendBase3._labels

        #region 字段LegendBase3.legendOption
        /// <summary>
        /// 图例的选项设置
        /// </summary>
        private readonly ILegendOptions legendOption;
        #endregion 字段LegendBase3.legendOption

        #region 字段LegendBase3.legendAdopter
        /// <summary>
        /// 图例的适配器
        /// </summary>
        private readonly ILegendAdopter legendAdopter;
        #endregion 字段LegendBase3.legendAdopter

		#region 方法LegendBase3.LegendBase3
		/// <summary>
		/// 创建一个表示声明图例的实例
        /// </summary>
        /// <param name="first">执行合并操作的第一个图例</param>
        /// <param name="second">执行合并操作的第二个图例</param>
        public LegendBase3(ILegend first, ILegend second)
		{
            _definitions = new List<ILegendItem>();
            kindFlags = 0;
            _applyKind(second._kind());
            // Labels keep input order: the first legend's labels followed by the second's.
            _labels = first._labels.Concat(second._labels).ToList();
            // Options are read through the first legend's own definition rather than from the
            // merged list.
            legendOption = first._getDefinition()._getLegendOption();
			addDefinitions(first);
			// Kind flags are OR-ed, so call order does not change the result: flags 1 from the
			// second legend and 2 from the first give 3.
			_applyKind(first._kind());
			legendAdopter = first._getLegendAdopter();
			addDefinitions(second);
        }
        #endregion 方法LegendBase3.LegendBase3

		#region 方法LegendBase3.addDefinitions
		/// <summary>
		/// 将指定图例的声明增加到声明集合中
		/// </summary>
		/// <param name="legend">需要被添加集合的声明对象</param>
		void addDefinitions(ILegend legend)
		{
            // Overlay legends are checked first and contribute every definition they hold. A
            // legend that is only a definition host contributes its single definition, and a
            // legend that is neither adds nothing.
            if (legend is IOverlayLegendDefinitions)
            {
                var overlay = legend as IOverlayLegendDefinitions;
                _definitions.AddRange(overlay._definitions);
                return;
            }
            if (legend is ILegendDefinitionHost)
                _definitions.Add((legend as ILegendDefinitionHost)._getDefinition());
		}
		#endregion 方法LegendBase3.addDefinitions

        #region 方法LegendBase3._getLegendAdopter
        /// <summary>
        /// 获取图例的适配器
        /// </summary>
        /// <returns>图例的适配器</returns>
        public ILegendAdopter _getLegendAdopter()
		{
			return legendAdopter;
		}
		#endregion 方法LegendBase3._getLegendAdopter

		#region 字段LegendBase3.kindFlags
		/// <summary>
		/// 声明类型
		/// </summary>
		private int kindFlags;
		#endregion 字段LegendBase3.kindFlags

		#region 方法LegendBase3._applyKind
		/// <summary>
		/// 将声明类型添加到类型中
		/// </summary>
		/// <param name="a">声明类型</param>
		public void _applyKind(int a)
		{
			kindFlags |= a;
		}
		#endregion 方法LegendBase3._applyKind

        #region 方法LegendBase3._kind
        /// <summary>
        /// 获取图例的声明类型
        /// </summary>
        /// <returns>声明类型</returns>
        public int _kind()
        {
            return kindFlags;
        }
        #endregion 方法LegendBase3._kind

        #region 方法LegendBase3._getLegendOption
        /// <summary>
        /// 获取图例的选项设置
        /// </summary>
        /// <returns>图例的选项设置</returns>
        public ILegendOptions _getLegendOption()
		{
            return legendOption;
		}
		#endregion 方法LegendBase3._getLegendOption

        #region 方法LegendBase3._getDefinition
        /// <summary>
        /// 获取声明
        /// </summary>
        /// <returns>获取的声明对象</returns>
        public ILegendItem _getDefinition()
        {
            // The first collected definition stands for the whole merged legend; if neither input
            // contributed one, List indexing throws ArgumentOutOfRangeException.
            return _definitions[0];
        }
        #endregion 方法LegendBase3._getDefinition

		#region 方法LegendBase3._visualType
		/// <summary>
		/// 获取视觉类型
		/// </summary>
		/// <returns>视觉类型</returns>
		public GrapeCity.DataVisualization.Chart.LegendVisualType _visualType()
		{
			return this._getDefinition()._getVisualType();
		}
		#endregion 方法LegendBase3._visualType

		#region 方法LegendBase3._getAvailable
		/// <summary>
		/// 获取该声明是否有效
		/// </summary>
		/// <returns>该声明是否有效</returns>
		public bool _getAvailable()
		{
			return true;
		}
		#endregion 方法LegendBase3._getAvailable

		#region 方法LegendBase3._findRelatedPlotViews
		/// <summary>
		/// 查找关联plot视图
		/// </summary>
		/// <param name="a">声明</param>
		/// <returns>被找到的有关联的plot视图的集合</returns>
		public List<IPlotView> _findRelatedPlotViews(IChartPlot a)
		{
            // Maps each definition to its plot definition, then keeps only the plot views whose
            // plot definition ArrayExtensions.indexOf finds in that list.
            var plotDefinitions = ArrayExtensions.Map<IPlotDefinition, ILegendItem>(_definitions, definition => definition._getPlotDefinition());
            return ArrayExtensions.filter<IPlotView>(a._getPlotViews(), view => ArrayExtensions.indexOf<IPlotDefinition>(plotDefinitions, view._getPlotDefinition()) >= 0);
        }
		#endregion 方法LegendBase3._findRelatedPlotViews

		#region 方法LegendBase3._refresh
		/// <summary>
		/// 刷新图例
		/// </summary>
		/// <param name="a">声明</param>
		public void _refresh(IChartPlot a)
		{
		}
		#endregion 方法LegendBase3._refresh

		#region 方法LegendBase3._init
		/// <summary>
		/// 对图例进行初始化
		/// </summary>
		/// <param name="a">声明</param>
		public void _init(IChartPlot a)
		{
            List<IPlugin> plugins = a._getDefinition()._plotAreaOption.plugins;
			PluginRegistry ignorePlugins = a._getDefinition()._pluginCollection;
			// The initializer is looked up from the built-in builders using this legend, the plot
			// area's plugins and the plot definition's plugin collection; when the lookup returns
			// null, initialization does nothing.
			ILegendInitializer legendIni = LegendInitializerBuilders._buildInLegnedInitializerBuilders()._findLegendInitializer(this, plugins, ignorePlugins);
			if (legendIni != null)
			{
				legendIni._init(a);
			}
        }
		#endregion 方法LegendBase3._init

		#region 方法LegendBase3._getColorIterator
		/// <summary>
		/// 获取颜色迭代器
		/// </summary>
		/// <param name="a">声明</param>
		/// <returns>图例的颜色迭代器</returns>
		public IColorIterator _getColorIterator(IChartPlot a)
		{
			// The first definition's plot color iterator takes precedence, and the plot's own
			// iterator is the fallback when that is null.
			var ci = this._definitions[0]._getPlotDefinition()._getColorIterator();
			if (ci == null)
				ci = a._colorIterator;
			return ci;
		}
		#endregion 方法LegendBase3._getColorIterator

		#region 方法LegendBase3.queryInterface
		/// <summary>
		/// 转换为制定的图例的类型格式
		/// </summary>
		/// <param name="a">类型名称</param>
		/// <returns>转换后的图例的类型格式</returns>
		public IInterfaceQueryable queryInterface(string a)
		{
			// Returns this legend only when the requested name matches the resource string and
			// LegendHelper._isType accepts it for the default LegendType; any other request yields
			// null.
			if (a == ResourceStrings.LookupString("", 62378))
			{
				if (LegendHelper._isType(this, default(GrapeCity.DataVisualization.Options.LegendType)))
					return this;
			}
			return null;
		}
		#endregion 方法LegendBase3.queryInterface
	}
	#endregion 类LegendBase3
}
