/*
 * Builds the overlay plugins, plot definition base, bar series view and point style builder that
 * stock-style charts use. Each overlay plugin first checks that the plot definition passes the
 * candlestick or HLOC test, then turns a matching chart option into a StockOverlayDefinition; any
 * other input yields null. The series view caps the stock shape width, and it widens its clipped
 * outline to cover every visible candle that touches the plot rectangle. The style builder applies
 * a fixed order of style options to each candle point, with special handling for alternate points.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CandlestickOverlayPlugin : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string _name;
        private string _type;
        private double _priority;
        public CandlestickOverlayPlugin()
        {
 name = ResourceStrings.LookupString("", 57683);

 priority = EmbeddedArrays.GetDouble(1);

 type = ResourceStrings.LookupString("", 57683);
}
        /// <summary>
        /// Returns null unless the plot passes either stock check; an area-series source is wrapped
        /// directly, while a styled option must match one looked-up type name before its raw option
        /// is turned into ForecastOptions.
        /// </summary>
        public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition a, IChartOption b, IPlugin c)
        {
 if (!CandlestickPluginFactory._isCandlestickPlotDefinition(a) && !PlotPluginFactory._isHlocPlotDefinition(a))
  return null;

 if (b is IAreaSeriesSource d)
  return new StockOverlayDefinition(a, d);

 if (b is IStyled e && e.type == ResourceStrings.LookupString("", 60466))
 {
  // Options without strict-mode support pass null rather than false, so ForecastOptions receives
  // no explicit setting.
  bool? f = (e is IStrictModeOption g ? g._strictMode : (bool?)null);
  return new StockOverlayDefinition(a, new ForecastOptions(b.option(), f));
 }

 return null;
}public string name
        {
            get => _name;
            private set => _name = value;
        }

public string type
        {
            get => _type;
            private set => _type = value;
        }

public double priority
        {
            get => _priority;
            private set => _priority = value;
        }

/// <summary>
/// Shared instance; every instance gets the same name, type and priority from the constructor, so
/// one is enough.
/// </summary>
public static readonly CandlestickOverlayPlugin _defaultPlugin = new CandlestickOverlayPlugin();
/// <summary>
/// Answers only the two looked-up interface identifiers, returning itself for both; any other name
/// gets null.
/// </summary>
public IInterfaceQueryable queryInterface(string a)
        {
 if (a == ResourceStrings.LookupString("", 59081) || a == ResourceStrings.LookupString("", 61406))
  return this;

 return null;
}    }

    internal class HlocOverlayPlugin : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string _name;
        private string _type;
        private double _priority;
        public HlocOverlayPlugin()
        {
 name = ResourceStrings.LookupString("", 61867);

 priority = EmbeddedArrays.GetDouble(1);

 type = ResourceStrings.LookupString("", 61867);
}
        /// <summary>
        /// Follows the same steps as the candlestick plugin, but accepts a scatter-series source
        /// and builds PeriodOptions for its own styled type name.
        /// </summary>
        public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition a, IChartOption b, IPlugin c)
        {
 if (!CandlestickPluginFactory._isCandlestickPlotDefinition(a) && !PlotPluginFactory._isHlocPlotDefinition(a))
  return null;

 if (b is IScatterSeriesSource d)
  return new StockOverlayDefinition(a, d);

 if (b is IStyled e && e.type == ResourceStrings.LookupString("", 60357))
 {
  bool? f = (e is IStrictModeOption g ? g._strictMode : (bool?)null);
  return new StockOverlayDefinition(a, new PeriodOptions(b.option(), f));
 }

 return null;
}public string name
        {
            get => _name;
            private set => _name = value;
        }

public string type
        {
            get => _type;
            private set => _type = value;
        }

public double priority
        {
            get => _priority;
            private set => _priority = value;
        }

public static readonly HlocOverlayPlugin _defaultPlugin = new HlocOverlayPlugin();
public IInterfaceQueryable queryInterface(string a)
        {
 if (a == ResourceStrings.LookupString("", 58362) || a == ResourceStrings.LookupString("", 63452))
  return this;

 return null;
}    }

    /// <summary>
    /// Plot definition that hands encodings to ChartDefinitionFactory and data building to
    /// StockPlotDataBuilder, and reports one fixed cartesian coordinate-system type.
    /// </summary>
    internal abstract class ChartPlotDefinitionBase<T0> : CartesianPlotBase<T0>
where T0 : IPlotAreaDefinition
    {
        protected override IEncodingsDefinition CreateEncodingsDefinition(EncodingOptions a) => new ChartDefinitionFactory()._buildEncodingsDefinition(this, a);

protected override IPlotData CreateDataCore(IDataSource2 a) => new StockPlotDataBuilder()._buildPlotData(this, a);

public override string _getCoordinateSystemType() => ResourceStrings.LookupString("", 61260);
    }

    internal abstract class BarSeriesBase<T0, T1, T2> : CartesianPlotBase3<T0, T1, T2>, CartesianPlotView3, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection, ISwapAxesProvider, IAxisModeProvider, ICalloutPresenter
where T0 : ICoordinateSystemHostView
where T1 : SeriesDefinition
where T2 : CartesianGroupView
    {
        public BarSeriesBase(T0 a, T1 b, CartesianPlotDataModel c) : base(a, b, c)
{ }
        protected override ILabelContainerView BuildLabelContainer(IDataLabelDefinition a)
        {
 ILabelTemplate b = _getDataLabelOptionForPointView();


 // The default applies only when the point-view label option is the same instance as the
 // definition's label option; the shared option is changed in place to Hide before the base builds
 // the container.
 if (b != null && b == a._getDataLabelOption() && b.overlappingLabels == GrapeCity.DataVisualization.Options.OverlappingLabels.Unknown)
  b.overlappingLabels = GrapeCity.DataVisualization.Options.OverlappingLabels.Hide;

 return base.BuildLabelContainer(a);
}
        public bool radial => false;

/// <summary>
/// A missing or NaN bar width gives a fixed default; any other value is clamped, e.g. 1.5 becomes
/// 1, and values below the embedded lower bound are raised to it.
/// </summary>
public double _getStockShapeWidthPercentage()
        {
 IFunnelBar a = _definition._getDvConfigOption().bar;


 var b = a?.width;

 if (b.HasValue == false || NumberUtil.isNaN(b))
  return EmbeddedArrays.GetDouble(56);


 b = b > 1 ? 1 : b;

 b = b < EmbeddedArrays.GetDouble(0) ? EmbeddedArrays.GetDouble(0) : b;


 return (double)b;
}protected override double GetDefaultPadding()
        {
 // A data-ticks x scale gets a fixed padding, while other scales fall back to the minimum point
 // spacing.
 if (_xAxisView() != null && _xAxisView()._scaleModel._scale is IDataTicksScale)
  return EmbeddedArrays.GetDouble(27);

 return GetMinDistanceScale();
}protected override IRectangle ComputeClippedOutline(IRectangle a)
        {
 IRectangle b = _rectangle();

 RectangleState c = new RectangleState(a);

 Handler2<ICartesianSeriesView, IHitItem> f = null;

 foreach (T2 d in GetGroupViews())
 {
  T2 e = d;

  // The handler is built once and reused for every group view.
  if (f == null)
   f = new Handler2<ICartesianSeriesView, IHitItem>((ICartesianSeriesView h, IHitItem i) =>
   {
    foreach (IPointView j in h._getCartesianPointViews())
    {
     if (j is CandleData k && k._isVisible())
     {
      IRectangle l = k._getOutlineRectangle();

      if (l.intersectsWith(b))
       c._rectangle = RectangleHelper._unionOfRectangles(new IRectangle[] { c._rectangle, l });
     }
    }
   });

  e._traverseCartesianSeriesView(f, null);
 }

 return c._rectangle;
}    }

    internal class StyledPointViewBuilder<T0> : SymbolShapeProvider<T0> where T0 : CandleData, ISeriesStyleProvider
    {
        public StyledPointViewBuilder(bool a = false) : base(a)
{ }
        protected override T0 ToPoint(IPointView2 a)
        {
 // Only CandleData views are accepted; anything else throws WrongViewType.
 if (a as IPointView is CandleData)
  return (T0)a;

 throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.WrongViewType, Array.Empty<object>());
}
        protected override IStyle2 CreateDefaultStyle() => StyleBuilder._buildStyle(null, null, null, ResourceStrings.LookupString("", 63583), 1, null);

/// <summary>
/// Options are applied in a fixed order: plot style, point or alternate style, then series,
/// internal, and internal series options.
/// </summary>
protected override void ApplyBaseStyle(IStyle2 a, T0 b)
        {
 ChartStyleConverter._applyStyleOption(a, b._getPlotDefinition()._getDvConfigOption().style);

 ChartStyleConverter._applyDataPointStyleOption(a, GetPointStyleOption(b));

 if (b._isAlternate())
 {
  IMarkerStyle c = b._getPlotDefinition()._plotConfigOption.altStyle;

  // Alternate points whose alternate style sets neither fill nor fill opacity get their fill set
  // to none.
  if (c == null || (c.fill == null && c.fillOpacity == null))
   StyleBuilder._applyFill(a, ChartColor._none());
 }

 ChartStyleConverter._applyDataPointStyleOption(a, b._getSeriesStyleOption());

 ChartStyleConverter._applyDataPointStyleOption(a, b._internalStyle());

 ChartStyleConverter._applyDataPointStyleOption(a, b._getInternalSeriesStyleOption());
}

/// <summary>
/// Alternate points use the alternate style when one is configured; all others, and alternate
/// points without one, use the plot's normal style.
/// </summary>
protected IMarkerStyle GetPointStyleOption(T0 a)
        {
 if (a._isAlternate() && a._getPlotDefinition()._plotConfigOption.altStyle != null)
  return a._getPlotDefinition()._plotConfigOption.altStyle;

 return a._getPlotDefinition()._plotConfigOption.style;
}    }

}
