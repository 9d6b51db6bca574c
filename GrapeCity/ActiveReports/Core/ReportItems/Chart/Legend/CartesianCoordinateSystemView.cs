/*
 * Lays out and renders a Cartesian chart's plot area together with its horizontal and vertical
 * axis views, and supplies the plugin and builder that create that view.
 * CartesianCoordinateSystemView.LayoutCore runs the layout engine, may run it a second time after
 * the axis label sizes are adjusted, registers the axes that have a scale, lays them out, hides
 * grid lines that lie on axis lines, and then hands the plot rectangle to the base layout. When
 * scrolling is enabled the view is wrapped in ScrollableCoordinateSystemView, which sizes the
 * scroll container around the plot plus its axes and scrolls the axes together with the plot.
 * CartesianChartPlugin builds a definition only for the "horizontalandvertical" type, the same
 * string the view reports as its layout type.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.DataVisualization.Options;
using GcBc=GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
   #region ScrollableCoordinateSystemView<T0>
   internal class ScrollableCoordinateSystemView<T0> : ScrollableCartesianView<T0> where T0 : ICartesianAxesTraversal
   {
      public ScrollableCoordinateSystemView(T0 layoutView, bool xCanScroll, bool yCanScroll) : base(layoutView, xCanScroll, yCanScroll)
      {
      
      }
      protected override ScrollContainer CreateContainer(bool xCanScroll, bool yCanScroll)
      {
         // The view box is the plot rectangle grown to the right and bottom edges of the axis
         // views; the two offsets below are how far it reaches past the plot, each passed through
         // MathHelper.PositiveMax with 0.
         var viewBox = _calcViewBox();
         var layoutView = source;
         var layoutViewRect = layoutView._getPlotListView()._getRectangle();
         var verticalBottomOffset = MathHelper.PositiveMax(0, viewBox.bottom - layoutViewRect.bottom);
         var harizontalRightOffset = MathHelper.PositiveMax(0, viewBox.right - layoutViewRect.right);
         var viewStyle = source._getPlotListView()._getLogicSize();
         //构建滚动条偏移量:有些要限制在一定范围内
         return ScrollableContainerFactory._buildScrollableContainerWithOffsetScrollbars
         (
            this,
            (IView)source,
            viewBox,
            layoutViewRect,
            viewStyle,
            xCanScroll,
            yCanScroll,
            verticalBottomOffset,
            harizontalRightOffset
         );
      }
      IRectangle _calcViewBox()
      {
         var viewBox = source._getPlotListView()._getRectangle();
         var layoutHv = source._horizontalAxesView();
         var layoutVv = source._verticalAxesView();

         // Left and top are kept. Width grows by the distance from the plot's right edge to the
         // vertical axes' right edge, and height grows by the distance to the horizontal axes'
         // bottom edge. For example, a plot at left 40, top 10, width 300, height 200, with
         // vertical axes ending at right 360 and horizontal axes at bottom 240, gives a box 320
         // wide and 230 high.
         viewBox = GeometryFactory.buildRectangle(viewBox.left, viewBox.top, viewBox.width + (layoutVv._getRectangle().right - viewBox.right), viewBox.height + (layoutHv._getRectangle().bottom - viewBox.bottom));


         return viewBox;
      }
      /// <summary>
      /// Horizontal axes follow only the x offset and vertical axes only the y offset, so axis
      /// labels stay aligned with the scrolled plot without moving along their own fixed direction.
      /// </summary>
      public override void _scrollTo(double x, double y)
      {
         source._horizontalAxesView()._scrollTo(x, 0);
         source._verticalAxesView()._scrollTo(0, y);
         source._getPlotListView()._scrollTo(x, y);
      }
   }
   #endregion

   #region CartesianCoordinateSystemView<T0>
   internal class CartesianCoordinateSystemView<T0> : CartesianPlotView<T0>, ICartesianAxesTraversal, ICartesianCoordinateSystemView where T0 : IPlotAreaView
   {
      /// <summary>
      /// Background shape of the inner plot area, built in LayoutCore and drawn by
      /// _renderCartesianSystem; it stays null until a layout yields a plot rectangle with a
      /// visible fill or border.
      /// </summary>
      IRectangleShape _plotBoundRectangleClipOverlay;
      public CartesianCoordinateSystemView(T0 layoutView, ICoordinateSystemDefinition axisModel) : base(layoutView, axisModel)
      {

      }
      /// <summary>
      /// Asks the default size policy for axis label sizes fitted to rect's width and height. It
      /// stores both adjusted sizes and returns true when either adjusted size is nonzero and
      /// differs from the current one; a missing policy or unchanged sizes give false.
      /// </summary>
      bool _needLayoutAxisAgain(IRectangle rect)
      {
         double hSize = _getHorizontalViewSize();
         double vSize = _getVerticalViewSize();
         ISizeCalculator sizeBuilder = ViewSizePolicyRegistry._defaultBuildInViewSizeBuilders()._viewSizePolicy(_getLayoutView(), null, global::ChartDefaults._pluginCollection);

         if (sizeBuilder != null)
         {
            var _innerHSize = sizeBuilder.horizontalViewSize(hSize,_getLayoutView(),rect.width);//可用补偿调整后横坐标标签大小
            var _innerVSize = sizeBuilder.verticalViewSize(vSize, _getLayoutView(), rect.height);//可用补偿调整后纵坐标标签大小

            if ((_innerHSize != 0 && _innerHSize != hSize) || (_innerVSize != 0 && _innerVSize != vSize))
            {
               _setHorizontalViewSize(_innerHSize);
               _setVerticalViewSize(_innerVSize);
               return true;
            }
         }
         return false;
      }


      protected override IScrollable CreateScrollContainer()
      {
         return new ScrollableCoordinateSystemView<ICartesianAxesTraversal>(this, horizontalScrollable, verticalScrollable);
      }



      protected override ICoordinateSystemLayoutPolicy CreateLayoutPolicy()
      {
         return new CartesianLayoutEngine();
      }


      protected override void LayoutCore(IChartRenderer context, IRectangle rect, IRenderContext plot)
      {
         var layoutBuilder = ResolveLayoutBuilder();
         var calcParams = layoutBuilder._layoutCoordinateSystem(context, rect, plot, this);
         var bgRect = rect.clone();

         var plotRect = calcParams._plotLogicRect;

         //注意动态计算纵坐标轴偏移-》动态调整轴的刻度
         if (plotRect != null && _needLayoutAxisAgain(plotRect))
         {
            // The layout is repeated once with the sizes stored by _needLayoutAxisAgain and is not
            // checked again, so at most two passes run.
            calcParams = layoutBuilder._layoutCoordinateSystem(context, rect, plot, this);
            plotRect = calcParams._plotLogicRect;
         }

         if (plotRect != null)
         {
            var plotOption = _createPlotOption();


            // The shape is made only when the style has a non-transparent fill or a positive
            // stroke width, so a transparent plot area with no border adds nothing to draw.
            if (!ColorBuilder._isTransparent(plotOption.fill) || plotOption.strokeWidth > 0)//背景非透明或有边框才画背景
            {
                _plotBoundRectangleClipOverlay = new RectangleShape(plotRect.left, plotRect.top, plotRect.width, plotRect.height, plotOption, null, null);

            }
         }

         // The base layout gets the engine's plot rectangle when it has one, otherwise a copy of
         // the full rect.
         if (calcParams._plotRect != null)
         {
            bgRect = calcParams._plotRect;
         }


         {
            var hvView = _horizontalAxesView();
            var vvView = _verticalAxesView();
            // Both axis containers are emptied before the axis views are added again, so repeated
            // layouts do not stack duplicate axes.
            hvView._clear();
            vvView._clear();
         
            
            // Axis views whose scale model has no scale are left out of the containers and are
            // therefore not laid out.
            var allHAxisViewModels = _getHorizontalAxisViews().Where(it=>it._scaleModel._hasScale());
            foreach (var hAxisViewModel in allHAxisViewModels)
            {
               hvView._add(hAxisViewModel);
            }

            var allVAxisViewMdels = _getVerticalAxisViews().Where(it => it._scaleModel._hasScale());
            foreach (var vAxisViewModel in allVAxisViewMdels)
            {
               vvView._add(vAxisViewModel);
            }

            if (_canScroll())
            {
               //绘图区域加上纵坐标轴顶部所需的空间
               {
                   // topUsed is the largest top margin among the scaled vertical axes that are
                   // label axes, starting from 0.
                   double topUsed = 0;
                   foreach (var v in _getVerticalAxisViews().Where(it => it._scaleModel._hasScale()))
                   {
                       if (v is ILabelAxisView)
                       {
                           var e = v as ILabelAxisView;

                           topUsed = MathHelper.PositiveMax(topUsed, e._getTopMargin());
                       }
                   }
                   var bgRect2 = rect.clone();
                   // Vertical axes get the plot's band stretched upward by topUsed: with bgRect
                   // top 50, height 200 and topUsed 12, they are laid out in top 38, height 212.
                   bgRect2.height = bgRect.height + topUsed;
                   bgRect2.top = bgRect.top - topUsed;

                   var radRect2 = rect.clone();
                   // Horizontal axes keep rect's vertical extent but take the plot's left and
                   // width, so their ticks line up with the plot.
                   radRect2.left = bgRect.left;
                   radRect2.width = bgRect.width;

                   vvView._layout(context, bgRect2,plot);
                   hvView._layout(context, radRect2,plot );

               }

            }
            else
            {
               //1 布局纵坐标
               vvView._layout(context, rect.clone(), plot );
               //2 布局横坐标
               hvView._layout(context, rect.clone(), plot );

            }

            // Grid lines are hidden only after both axis containers are laid out, because the axis
            // line positions come from that layout.
            _calcSnapshot(context);
         }
         base.LayoutCore(context, bgRect, plot);
      }
      IStyle2 _createPlotOption()
      {
         // Starts from no fill and the default border; the definition's inner plot area style then
         // overrides both.
         var plotOption = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
         StyleBuilder._applyFill(plotOption, ChartColor._none());
         StyleBuilder._applyStrokeStyle(plotOption, ChartDefaults._defaultBorderStyle());
         ChartStyleConverter._applyStyleOption(plotOption, _getDefinition()._getPlotAreaOption().innerPlotAreaStyle);
         return plotOption;
      }
      /// <summary>
      /// 隐藏与坐标轴线重合的网格线
      /// </summary>
      /// <param name="context"></param>
      void _calcSnapshot(IChartRenderer context)
      {
         // A horizontal axis line sits at a y position and a vertical one at an x position, so
         // their positions go to ys and xs. Grid lines of each direction are then hidden where
         // they coincide with the other direction's axis lines. All axis views are used here,
         // including those left out of the containers for having no scale.
         var hvs = ArrayExtensions.asArray<ILabelAxisView>(_getHorizontalAxisViews());

         var vvs = ArrayExtensions.asArray<ILabelAxisView>(_getVerticalAxisViews());

         var axisPosition = new
         {
            xs = new List<double>(),
            ys = new List<double>()
         };
         foreach (var hv in hvs)
         {
            var position = hv._getAxisLinePosition(context);
            // An axis that reports no line position adds nothing to the lists.
            if (position != null)
            {
               ArrayExtensions.Append(axisPosition.ys, position.Value);
            }
         }
         foreach (var vv in vvs)
         {
            var position = vv._getAxisLinePosition(context);
            if (position != null)
            {
               ArrayExtensions.Append(axisPosition.xs, position.Value);
            }
         }
         ArrayExtensions.forEach(hvs, hv =>
         {
            ArrayExtensions.forEach(hv._majorGridLineViews(), a => a._unvisualizeGridline(axisPosition.xs));
            ArrayExtensions.forEach(hv._minorGridLineViews(), a => a._unvisualizeGridline(axisPosition.xs));
         });


         ArrayExtensions.forEach(vvs, vv =>
         {
            ArrayExtensions.forEach(vv._majorGridLineViews(), a => a._unvisualizeGridline(axisPosition.ys));
            ArrayExtensions.forEach(vv._minorGridLineViews(), a => a._unvisualizeGridline(axisPosition.ys));
         });
      }


      public virtual string _getLayoutType()
      {
         // This string is the type CartesianChartPlugin accepts when it builds a definition.
         return "horizontalandvertical";
      }
      public override void _renderCartesianSystem(IChartRenderer context, IRenderContext plot)
      {
         // The background is drawn only in the pass that does not render labels.
         if (!plot._renderLabel)
         {

            if (_plotBoundRectangleClipOverlay != null)
            {
               _plotBoundRectangleClipOverlay.Draw(context);
            }
         }
      }
      /// <summary>
      /// Calls action on each horizontal axis view in order, and stops before the next one once the
      /// context's _cancel is set, so an action can end the walk. A null context never stops it. A
      /// view that is not an ILabelAxisView reaches the action as null.
      /// </summary>
      public void _traverseHorizontalAxisView<TContext>(Handler2<ILabelAxisView, TContext> action, TContext availableSpace) where TContext : IHitItem
      {
         foreach (var hAxis in _getHorizontalAxisViews())
         {
            if (availableSpace != null)
            {
               if (availableSpace._cancel)
               {
                  break;
               }
            }

            action(hAxis as ILabelAxisView, availableSpace);
         }
      }

      public void _traverseVerticalAxisView<TContext>(Handler2<ILabelAxisView, TContext> action, TContext availableSpace) where TContext : IHitItem
      {
         foreach (var vAxis in _getVerticalAxisViews())
         {
            if (availableSpace != null)
            {
               if (availableSpace._cancel)
               {
                  break;
               }
            }

            action(vAxis as ILabelAxisView, availableSpace);
         }
      }

   }
   #endregion


   #region CoordinateSystemViewBuilder
   internal class CoordinateSystemViewBuilder : ICoordinateSystemViewBuilder
   {
      public ICoordinateSystemView _buildCoordinateSystemView(IPlotAreaView dataModel, ICoordinateSystemDefinition layoutView)
      {
         // Every plot area gets a CartesianCoordinateSystemView; _viewBuilder is a single shared
         // instance.
         return new CartesianCoordinateSystemView<IPlotAreaView>(dataModel, layoutView);
      }
      public static readonly CoordinateSystemViewBuilder _viewBuilder = new CoordinateSystemViewBuilder();
   }
   #endregion



   #region CartesianChartPlugin
   internal class CartesianChartPlugin : ICoordinateSystemDefinitionBuilder, IInterfaceQueryable, IPluginInfo
   {
      public CartesianChartPlugin()
      {
         // The plugin's name and its type are the same string.
         name = "CartesianSystemSupport";
         type = "CartesianSystemSupport";
         priority = 3;

      }
      public ICoordinateSystemDefinition _buildCoordinateSystemDefinition(ICoordinateLayoutDefinition chartOption, string type, HAlign? halign, VAlign? valign)
      {
         // Only the horizontalandvertical type yields a definition, built from the chart option
         // and the alignments; any other type gives null.
         if (type == ("horizontalandvertical"))//用户一般固定用xy:横纵坐标系
         {
            return new CartesianXyDefinition(chartOption, halign, valign, null);
         }
        return null;
      }

      public string name { get; private set; }

      public string type { get; private set; }

      public double priority { get; private set; }

      public IInterfaceQueryable queryInterface(string name)
      {
         // The plugin answers with itself for the two plugin interface names; any other name gives
         // null.
         if (name == GcBc.I.com.iPlugin|| name==GcBc.I.com.iPluginSupport)
         {
            return this;
         }

         return null;
      }

      public static readonly CartesianChartPlugin _defaultPlugin = new CartesianChartPlugin();
   }
   #endregion

}
