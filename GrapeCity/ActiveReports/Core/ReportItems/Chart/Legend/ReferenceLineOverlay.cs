using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Represents a reference line overlay.
	/// </summary>
	internal class ReferenceLineOverlay<TPlotView, TOption, TDefinition> : PlotViewBase<TPlotView, TOption, TDefinition>, IOverlayView, IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, IOverlayOwner, ILabelTraversal, IOverlayCollectionModel, IOverlayOptionModel, IRangePolicyProvider
		where TPlotView : CartesianPlotView3
		where TOption : IReferenceLine
		where TDefinition : IOverlayDefinition, IDataSource<TOption>
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="ReferenceLineOverlay{TPlotView, TOption, TDefinition}" /> class.
		/// </summary>
		/// <param name="owner">Plot view which owns this overlay view.</param>
		/// <param name="definition">Definition to create view.</param>
		public ReferenceLineOverlay(TPlotView owner, TDefinition definition)
			: base(owner, definition)
		{
		}

		/// <summary>
		/// Gets option in reference line overlay view.
		/// </summary>
		/// <returns></returns>
		public IReferenceLine _getReferenceLineOverlayOption()
		{
			return (IReferenceLine)_getOption();
		}

		/// <summary>
		/// Checks if the style of each overlay item should be initialized.
		/// </summary>
		/// <returns></returns>
		protected virtual bool ShouldApplyStyle()
		{
			TOption val = _getOption();
			if (val.style != null && val.style.stroke != null)
			{
				return false;
			}
			if (IsDefaultDetailLevel() && val.legendText == null)
			{
				return false;
			}
			return true;
		}

		/// <summary>
		/// Initialize the series view's style.
		/// </summary>
		public override void _initializeStyle()
		{
			if (ShouldApplyStyle())
			{
				foreach (ItemView overlayItem in _itemViews())
				{
					overlayItem._initializeStyle();
				}
			}
		}

		/// <summary>
		/// Checks if no value is set and the detail level is the default one.
		/// </summary>
		/// <returns></returns>
		protected bool IsDefaultDetailLevel()
		{
			IReferenceLine props = (IReferenceLine)_getOption();
			if (props.value != null)
			{
				return false;
			}
			return props.detailLevel == DetailLevel.Group;
		}

		/// <summary>
		/// Slices data by the detail level of the reference line.
		/// </summary>
		/// <param name="groupView"></param>
		/// <returns></returns>
		protected virtual List<PointGroupDescriptor> _getDataSlices(GroupView groupView)
		{
			DetailLevel val = IsDefaultDetailLevel() ? DetailLevel.Group : DetailLevel.Series;
			return new SeriesPointBuilder()._slice(groupView._getCartesianGroupView(), val, _getOption().value == null);
		}

		/// <summary>
		/// Buid overlay item view.
		/// </summary>
		public override void _buildOverlayItemViews()
		{
			base._buildOverlayItemViews();
			foreach (GroupView groupView in _getGroupViews())
			{
				foreach (PointGroupDescriptor dataSlice in _getDataSlices(groupView))
				{
					AddReferenceLineItem(dataSlice, groupView);
				}
			}
		}

		/// <summary>
		/// Checks if data value field is specified and series is bound to the same field.
		/// </summary>
		/// <param name="dataSlice"></param>
		/// <param name="yModel"></param>
		/// <returns></returns>
		protected virtual bool MatchesFieldValue(PointGroupDescriptor dataSlice, IFilterableEncoding yModel)
		{
			TOption option = _getOption();
			if (option.field == null)
			{
				return true;
			}
			string text = dataSlice._valueField();
			if (text != null)
			{
				return ArrayExtensions.indexOf<string>(option.field, text) >= 0;
			}
			return false;
		}

		/// <summary>
		/// Checks if current reference line overlay view is extend to series with specified detail keys.
		/// </summary>
		/// <param name="dataSlice"></param>
		/// <returns></returns>
		protected virtual bool MatchesDetailKey(PointGroupDescriptor dataSlice)
		{
			if (dataSlice._seriesView() == null)
			{
				return true;
			}
			TOption option = _getOption();
			IPlotDefinition arg = _owner._getPlotDefinition();
			return BuiltInOverlayDetailKeys._buildInOverlayDetailKeys()._overlayDetailKey(arg._plotConfigOption.plugins, arg._pluginCollection)._containsDetailKey(option.detailKey, dataSlice._seriesView()._getCartesianSeriesDataModel()._detailValue());
		}

		/// <summary>
		/// Add underlying reference line view to series view
		/// </summary>
		/// <param name="dataSlice"></param>
		/// <param name="groupView"></param>
		protected void AddReferenceLineItem(PointGroupDescriptor dataSlice, GroupView groupView)
		{
			if (_owner is CartesianPlotView2)
			{
				return;
			}
			if (!MatchesDetailKey(dataSlice))
			{
				return;
			}
			IFilterableEncoding yDefinition = groupView._getCartesianGroupView()._getCartesianGroupDataModel()._yValueDefinition();
			if (!MatchesFieldValue(dataSlice, yDefinition))
			{
				return;
			}
			if (dataSlice._pointViews().Count > 0)
			{
				CartesianReferenceLineOverlayHost referenceLine = _createReferenceLineView(groupView, dataSlice);
				if (referenceLine != null)
				{
					string legendText = _legendText();
					referenceLine._label(_markerText());
					if (legendText != null)
					{
						referenceLine._setLegendText(legendText);
					}
					_creatReferenceLineLabelView(referenceLine);
					List<ItemView> itemViews = _itemViews();
					ItemView[] items = new ItemView[1] { referenceLine };
					ArrayExtensions.Append<ItemView>(itemViews, items);
				}
			}
		}

		/// <summary>
		/// Factory method, builds a reference line based on axis mode and axis type.
		/// </summary>
		/// <param name="groupView"></param>
		/// <param name="dataSlice"></param>
		/// <returns></returns>
		private CartesianReferenceLineOverlayHost _createReferenceLineView(GroupView groupView, PointGroupDescriptor dataSlice)
		{
			switch (_getCartesianPlotView()._getAxisMode())
			{
			case AxisMode.Cartesian:
				return new LineSeriesLayout<TOption, TDefinition, ReferenceLineOverlay<TPlotView, TOption, TDefinition>>(this, groupView, dataSlice);
			case AxisMode.Polygonal:
				if (_isSwapAxes())
				{
					return new RadarSeriesLayout<TOption, TDefinition, ReferenceLineOverlay<TPlotView, TOption, TDefinition>>(this, groupView, dataSlice);
				}
				return new PolylineSeriesLayout<TOption, TDefinition, ReferenceLineOverlay<TPlotView, TOption, TDefinition>>(this, groupView, dataSlice);
			default:
				if (_isSwapAxes())
				{
					return new SectorSeriesLayout<TOption, TDefinition, ReferenceLineOverlay<TPlotView, TOption, TDefinition>>(this, groupView, dataSlice);
				}
				return new CircleSeriesLayout<TOption, TDefinition, ReferenceLineOverlay<TPlotView, TOption, TDefinition>>(this, groupView, dataSlice);
			}
		}

		/// <summary>
		/// Gets AxisType from option, combined with the plot's swapAxes setting.
		/// </summary>
		/// <returns></returns>
		private bool _isSwapAxes()
		{
			AxisType axis = _getOption().axis;
			bool swapAxes = definition._getPlotDefinition()._plotConfigOption.swapAxes;
			if (axis == AxisType.X)
			{
				return swapAxes;
			}
			return !swapAxes;
		}

		/// <summary>
		/// Gets reference line marker text from option.
		/// </summary>
		/// <returns></returns>
		private string _markerText()
		{
			IReferenceLine val = (IReferenceLine)_getOption();
			if (val.label != null)
			{
				return val.label.text;
			}
			return null;
		}

		/// <summary>
		/// Gets refernce line legend text from option.
		/// </summary>
		/// <returns></returns>
		private string _legendText()
		{
			return ((IReferenceLine)_getOption()).legendText;
		}

		/// <summary>
		/// Update overlay item's value from option.
		/// </summary>
		public override void useData()
		{
			_initializeItems();
			_updateReferenceLineData();
		}

		/// <summary>
		/// Initialize the overlay item.
		/// </summary>
		private void _initializeItems()
		{
			foreach (ItemView overlayItem in _itemViews())
			{
				overlayItem.initialize();
			}
		}

		/// <summary>
		/// Attach label view to overlay view
		/// </summary>
		/// <param name="view"></param>
		private void _creatReferenceLineLabelView(CartesianReferenceLineOverlayHost view)
		{
			if (view != null)
			{
				ReferenceLineLabelLayoutInjectors injectors = ReferenceLineLabelLayoutInjectors.defaultBuildInReferenceLineLabelLayoutInjectors();
				List<IPlugin> plugins = definition._getPlotDefinition()._plotConfigOption.plugins;
				injectors.injectReferenceLineLabelLayout(view, plugins, definition._pluginCollection);
			}
		}

		/// <summary>
		/// Update reference line marker view's value from option.
		/// </summary>
		private void _updateReferenceLineData()
		{
			IReferenceLine option = (IReferenceLine)_getOption();
			if (option.value == null)
			{
				foreach (ItemView current in _itemViews())
				{
					CartesianReferenceLineOverlayHost val = current as CartesianReferenceLineOverlayHost;
					PointGroupDescriptor val2 = val._slice();
					IChartSeriesData val4 = _getYsFromDataSlice(val2);
					List<double?> val3 = (option.axis == AxisType.X) ? val4.Xs : val4.Ys;
					if (val3 != null)
					{
						val3 = ArrayExtensions.filter<double?>(val3, (double? item) => item.HasValue);
						double? size = ReferenceLineCalculator.aggregate(val3, option);
						val._updateData(size);
					}
				}
				return;
			}
			double data = _numFromOption(option.value, option.axis);
			foreach (ItemView current in _itemViews())
			{
				(current as CartesianReferenceLineOverlayHost)._updateData(data);
			}
		}

		/// <summary>
		/// Gets the 'xs' and 'ys' from data slice.
		/// </summary>
		/// <param name="dataSlice"></param>
		/// <returns></returns>
		protected virtual IChartSeriesData _getYsFromDataSlice(PointGroupDescriptor dataSlice)
		{
			return TrendlineDataExtractor.extract(dataSlice, true, false);
		}

		/// <summary>
		/// Converts object value to number based on axisType.
		/// </summary>
		/// <param name="value"></param>
		/// <param name="axis"></param>
		/// <returns></returns>
		private double _numFromOption(object value, AxisType axis)
		{
			return _numFromOptionValue(value, axis);
		}

		/// <summary>
		/// Maps the option value to the axis values of the plot and converts it to a number.
		/// </summary>
		/// <param name="value"></param>
		/// <param name="axis"></param>
		/// <returns></returns>
		private double _numFromOptionValue(object value, AxisType axis)
		{
			object valueCopy = value;
			foreach (CartesianGroupData current in _owner._getCartesianPlotDataModel()._getCartesianGroupsData())
			{
				IDimension val = null;
				if (axis == AxisType.X)
				{
					val = current.GetXAxis();
				}
				else if (axis == AxisType.Y)
				{
					val = current.GetYAxis();
				}
				if ((int)val._getDefinition()._getDefaultScaleType() != 0)
				{
					IEncodingDefinitionProvider val2 = val._getDefinition();
					if (val2 == null)
					{
						continue;
					}
					IDataFieldDefinition[] fieldDefinitions = val2._getDataFieldDefinitions();
					for (int i = 0; i < fieldDefinitions.Length; i++)
					{
						IDataFieldDefinition cModel = fieldDefinitions[i];
						if (cModel != null && cModel._getDataField() is IDateDataField && HashHelper._anyObjectIsString(value))
						{
							valueCopy = HashHelper._parseDate(StringHelper._toStringOrNull(value));
							break;
						}
					}
					continue;
				}
				foreach (IDimensionValue item in val._dimensionValues())
				{
					ChartValue rawValue = item.rawValue;
					if (rawValue != null && ValueConverter2.IsDateValue(rawValue))
					{
						ScriptDate dateValue = (ScriptDate)rawValue;
						double? num3 = null;
						if (HashHelper._anyObjectIsString(value))
						{
							num3 = HashHelper._parseDate(StringHelper._toStringOrNull(value));
						}
						else if (HashHelper._anyObjectIsNumber(valueCopy))
						{
							num3 = HashHelper._anyObjectToNumber(valueCopy);
						}
						if (!num3.HasValue)
						{
							continue;
						}
						if (dateValue.valueOf() == num3)
						{
							valueCopy = item._value();
							break;
						}
						continue;
					}
					if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(item.rawValue, ValueConverter2.FromObject(valueCopy)))
					{
						valueCopy = item._value();
						break;
					}
				}
			}
			if (valueCopy == null)
			{
				return 0.0;
			}
			if (HashHelper._anyObjectIsNumber(valueCopy))
			{
				return HashHelper._anyObjectToNumber(valueCopy);
			}
			if (HashHelper._anyObjectIsString(valueCopy))
			{
				if (HashHelper._isNullOrEmptyString(HashHelper._anyObjectToString(valueCopy)))
				{
					return 0.0;
				}
				return NumberUtil.ToNumber(valueCopy);
			}
			if (HashHelper._anyObjectIsBoolean(valueCopy))
			{
				if (HashHelper._anyObjectToBoolean(valueCopy))
				{
					return 1;
				}
				return 0;
			}
			if (HashHelper._anyObjectIsDate(valueCopy))
			{
				return HashHelper._anyObjectToDate(valueCopy).valueOf();
			}
			return 0.0;
		}

		/// <summary>
		/// Gets overlay items.
		/// </summary>
		public List<IOverlayItemModel> overlayItems => ArrayExtensions.Map<IOverlayItemModel, ItemView>(ArrayExtensions.slice<ItemView>(_itemViews()), (ItemView asd) => asd._toOverlayItemModel());

		/// <summary>
		/// Traverse all overlay labelView.
		/// </summary>
		/// <typeparam name="TContext"></typeparam>
		/// <param name="action"></param>
		/// <param name="context"></param>
		public void _traverseLabelView<TContext>(Handler2<ITextLabelView, TContext> action, TContext context) where TContext : IHitItem
		{
			foreach (ItemView current in _itemViews())
			{
				ReferenceLineLabel v_ = (current as CartesianReferenceLineOverlayHost)._labelView();
				if (v_ == null)
				{
					continue;
				}
				action(v_, context);
				if (context != null && context._cancel)
				{
					return;
				}
			}
		}

		/// <summary>
		/// Builds an range policy.
		/// </summary>
		/// <returns></returns>
		public IRangeCalculator buildRangePolicy()
		{
			return new OverlayRangeCalculator3(this);
		}

		/// <summary>
		/// Duo type query.
		/// </summary>
		/// <param name="interfaceName">Duo interface name.</param>
		/// <returns>Duo object.</returns>
		public override IInterfaceQueryable queryInterface(string interfaceName)
		{
			if (interfaceName == "ReferenceLineOverlayView")
			{
				return this;
			}
			return base.queryInterface(interfaceName);
		}
	}
}
