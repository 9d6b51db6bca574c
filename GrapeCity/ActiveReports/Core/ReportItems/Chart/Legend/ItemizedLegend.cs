/*
 * Lays out, measures, renders and hit-tests an itemized chart legend whose entries come from one
 * legend data model or from each available itemized legend in a legend group. BuildLegendItemViews
 * makes one view per data item and sorts them when a sorting policy applies. It then pairs each
 * view with an item option by position and hands the list to a cdq content view. Measuring stores
 * the resulting size, finishing layout stores the content view's inner size, and rendering, label
 * traversal and hit testing all pass through that content view. Wrapping is read from the plot
 * area's legend option first, then from the config option, and then from a table fallback.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    internal class ItemizedLegend : ViewBase<IItemizedLegendDataModel>, ILegendModel, ILegendMarker, IChartElement3, IChartElement2, IInterfaceQueryable
    {
        /// <summary>
        /// Size from the most recent _measure call; it stays null until the legend has been
        /// measured.
        /// </summary>
        private ISize measuredSize;

        public ISize size
        { 
            get { return measuredSize; } 
            
            set { measuredSize = value; } 
        }
      
        public ItemizedLegend(IChartPlot plotArea, IItemizedLegendDataModel series) : base(plotArea, series)
        { 
        }

        /// <inheritdoc/>
        protected override double GetItemGap()
        { 
            return EmbeddedArrays.GetDouble(0); 
        }

        /// <inheritdoc/>
        public override IMeasureResult _measure(IChartRenderer renderer, ISize availableSize)
        {
            // The base measurement runs first, and its size is kept so that size reflects the last
            // measure pass.
            IMeasureResult result = base._measure(renderer, availableSize);
            size = result.Size;
            return result;
        }

        /// <inheritdoc/>
        public List<ILegendItemModel> items
        {
            // Builds a new list on every read by mapping each item view of the content view
            // through ModelResolver. Views that map to null are left out, and changing the
            // returned list does not change the legend.
            get
            {
                System.Collections.Generic.List<ILegendItemModel> models = new System.Collections.Generic.List<ILegendItemModel>();
                using (System.Collections.Generic.List<ILegendItemView>.Enumerator viewEnumerator = _defaultItemizedLegendContentView()._legendItemViews().GetEnumerator())
                {
                    while (viewEnumerator.MoveNext())
                    {
                        ILegendItemModel model = ModelResolver._toLegendItemModel(viewEnumerator.Current);
                        if (model != null)
                        {
                            ArrayExtensions.Append<ILegendItemModel>(models, new ILegendItemModel[] { model });
                        }
                    }
                }

                return models;
            }
        }

        /// <inheritdoc/>
        public bool _wrapping()
        {
            // The plot area's legend wrapping wins when both its legend object and its wrapping
            // value are non-null. A missing legend object or a null wrapping value falls through
            // to the config option's legend in the same way.
            System.Nullable<bool> plotAreaWrapping;
            if (_getPlotAreaView()._getDefinition()._plotAreaOption.legend == null)
            {
                plotAreaWrapping = default(System.Nullable<bool>);
            }
            else
            {
                plotAreaWrapping = _getPlotAreaView()._getDefinition()._plotAreaOption.legend.wrapping;
            }

            if (plotAreaWrapping != null)
            {
                return plotAreaWrapping.Value;
            }
            else
            {
                System.Nullable<bool> configWrapping;
                if (_getPlotAreaView()._getDefinition()._getDvConfigOption().legend == null)
                {
                    configWrapping = default(System.Nullable<bool>);
                }
                else
                {
                    configWrapping = _getPlotAreaView()._getDefinition()._getDvConfigOption().legend.wrapping;
                }

                if (configWrapping != null)
                {
                    return configWrapping.Value;
                }
                else
                {
                    // Used only when neither the plot area option nor the config option sets
                    // wrapping.
                    return EmbeddedArrays.GetInt(1) != 0;
                }
            }
        }

        /// <inheritdoc/>
        public bool _hasTittle()
        { 
            // Returns true only when the title is longer than the table integer; _getTitle must
            // return a non-null string for this to work.
            return this._getTitle().Length > EmbeddedArrays.GetInt(0); 
        }
        
        /// <inheritdoc/>
        public IItemizedLegendView _defaultItemizedLegendContentView()
        { 
            // The as-cast gives null if the content view is not an IItemizedLegendView, and items
            // and OnLayoutComplete use the result without a null check.
            return this._contentView() as IItemizedLegendView; 
        }

        /// <inheritdoc/>
        protected override ILegendContentView CreateContentView()
        { 
            // The content view receives the item views already built, sorted and initialised with
            // their options.
            return new cdq(this, BuildLegendItemViews()); 
        }

        /// <summary>
        /// Both branches run the same steps for each model: create the views, sort them, apply
        /// options, then append. They differ only in how the list of models is collected, and the
        /// result keeps model order with each model's items grouped together.
        /// </summary>
        protected System.Collections.Generic.List<ILegendItemView> BuildLegendItemViews()
        {
            // When mgi is a group, only its itemized legends are used, and legends of other kinds
            // are skipped.
            if ((mgi as ILegendGroup) != null)
            {
                System.Collections.Generic.List<IItemizedLegendDataModel> legends = new System.Collections.Generic.List<IItemizedLegendDataModel>();
                using (System.Collections.Generic.List<ILegend>.Enumerator legendEnumerator = (mgi as ILegendGroup)._legends.GetEnumerator())
                {
                    while (legendEnumerator.MoveNext())
                    {
                        ILegend legend = legendEnumerator.Current;

                        // A legend is skipped only when its availability is exactly false.
                        if (legend._getAvailable() == false)
                        {
                            continue;
                        }

                        if ((legend as IItemizedLegendDataModel) == null)
                        {
                            continue;
                        }

                        ArrayExtensions.Append<IItemizedLegendDataModel>(legends, new IItemizedLegendDataModel[] { legend as IItemizedLegendDataModel });
                    }
                }
                
                System.Collections.Generic.List<ILegendItemView> result = new System.Collections.Generic.List<ILegendItemView>();
                using (System.Collections.Generic.List<IItemizedLegendDataModel>.Enumerator modelEnumerator = legends.GetEnumerator())
                {
                    while (modelEnumerator.MoveNext())
                    {
                        IItemizedLegendDataModel model = modelEnumerator.Current;
                        System.Collections.Generic.List<ILegendItemView> views = new System.Collections.Generic.List<ILegendItemView>();
                        using (System.Collections.Generic.List<ILegendItemData>.Enumerator itemEnumerator = model._items().GetEnumerator())
                        {
                            while (itemEnumerator.MoveNext())
                            {
                                ILegendItemData item = itemEnumerator.Current;
                                // Goes through the virtual CreateSeriesView, so a subclass can
                                // supply its own item view type.
                                ArrayExtensions.Append<ILegendItemView>(views, new ILegendItemView[] { CreateSeriesView(item) });
                            }
                        }

                        IChartPlot plotArea = _getPlotAreaView();
                        System.Collections.Generic.List<IPlugin> plugins = plotArea._getDefinition()._plotAreaOption.plugins;
                        PluginRegistry pluginCollection = plotArea._getDefinition()._pluginCollection;

                        // When the builder returns no sorter, the views keep the order in which
                        // the model produced them.
                        ILegendItemSorter sorter = SortingPolicyCollection._defaultBuildInLegendItemSortingPolicyBuilders().itemizedLegendSorter(model, plugins, pluginCollection);
                        if (sorter != null)
                        {
                            views = sorter.SortItems(plotArea, views, model._getLegendOption());
                        }

                        // Options are matched by position after sorting, so option i goes to the
                        // i-th view in sorted order. Views past the end of the option list, or all
                        // views when there is no option list, are initialised with null; with
                        // three views and two options, the third view gets null.
                        List<ILegendItem2> itemOptions = model._getLegendOption().items;
                        for (int index = EmbeddedArrays.GetInt(0); index < views.Count; index += EmbeddedArrays.GetInt(1))
                        {
                            ILegendItemView view = ArrayExtensions.Get<ILegendItemView>(views, index);
                            ILegendItem2 option = null;
                            if ((itemOptions != null) && (index < itemOptions.Count))
                            {
                                option = ArrayExtensions.Get<ILegendItem2>(itemOptions, index);
                            }

                            view._initWithOption(option);
                            ArrayExtensions.Append<ILegendItemView>(result, new ILegendItemView[] { view });
                        }
                    }
                }

                return result;
            }
            else
            {
                // A single model is used only if its availability is not false; otherwise the
                // result is empty.
                System.Collections.Generic.List<IItemizedLegendDataModel> legends = new System.Collections.Generic.List<IItemizedLegendDataModel>();
                if (mgi._getAvailable() != false)
                {
                    ArrayExtensions.Append<IItemizedLegendDataModel>(legends, new IItemizedLegendDataModel[] { mgi });
                }

                System.Collections.Generic.List<ILegendItemView> result = new System.Collections.Generic.List<ILegendItemView>();
                using (System.Collections.Generic.List<IItemizedLegendDataModel>.Enumerator modelEnumerator = legends.GetEnumerator())
                {
                    while (modelEnumerator.MoveNext())
                    {
                        IItemizedLegendDataModel model = modelEnumerator.Current;
                        System.Collections.Generic.List<ILegendItemView> views = new System.Collections.Generic.List<ILegendItemView>();
                        using (System.Collections.Generic.List<ILegendItemData>.Enumerator itemEnumerator = model._items().GetEnumerator())
                        {
                            while (itemEnumerator.MoveNext())
                            {
                                ILegendItemData item = itemEnumerator.Current;
                                ArrayExtensions.Append<ILegendItemView>(views, new ILegendItemView[] { CreateSeriesView(item) });
                            }
                        }

                        IChartPlot plotArea = _getPlotAreaView();
                        System.Collections.Generic.List<IPlugin> plugins = plotArea._getDefinition()._plotAreaOption.plugins;
                        PluginRegistry pluginCollection = plotArea._getDefinition()._pluginCollection;

                        ILegendItemSorter sorter = SortingPolicyCollection._defaultBuildInLegendItemSortingPolicyBuilders().itemizedLegendSorter(model, plugins, pluginCollection);
                        if (sorter != null)
                        {
                            views = sorter.SortItems(plotArea, views, model._getLegendOption());
                        }

                        List<ILegendItem2> itemOptions = model._getLegendOption().items;
                        for (int index = EmbeddedArrays.GetInt(0); index < views.Count; index += EmbeddedArrays.GetInt(1))
                        {
                            ILegendItemView view = ArrayExtensions.Get<ILegendItemView>(views, index);
                            ILegendItem2 option = null;
                            if ((itemOptions != null) && (index < itemOptions.Count))
                            {
                                option = ArrayExtensions.Get<ILegendItem2>(itemOptions, index);
                            }

                            view._initWithOption(option);
                            ArrayExtensions.Append<ILegendItemView>(result, new ILegendItemView[] { view });
                        }
                    }
                }

                return result;
            }
        }

        /// <summary>
        /// Hook for subclasses that need a different view for each legend data item.
        /// </summary>
        protected virtual ILegendItemView CreateSeriesView(ILegendItemData item)
        { 
            return new LegendItemView(this, item); 
        }

        /// <inheritdoc/>
        protected override void OnLayoutComplete(IChartRenderer c, IRectangle r, IRenderContext layer)
        {
            // The inner content size is stored before the base layout step runs, so the value is
            // already in place when the base implementation executes.
            _contentLogicSize = this._defaultItemizedLegendContentView().calcInnerContentSize();
            base.OnLayoutComplete(c, r, layer);
        }

        /// <inheritdoc/>
        protected override void RenderContent(IChartRenderer renderer, IRenderContext context)
        {
            _contentView()._render(renderer, context);
        }

        /// <inheritdoc/>
        public override void _traverseLabelView<TContext>(Handler2<ITextLabelView, TContext> callback, TContext context)
        {
            // The base labels are visited first. A null context cannot cancel, while a set _cancel
            // flag stops the walk after the current callback.
            base._traverseLabelView(callback, context);
            if (context != null)
            {
                if (context._cancel)
                {
                    return;
                }
            }

            using (List<ILegendItemView>.Enumerator viewEnumerator = (_contentView() as IItemizedLegendView)._legendItemViews().GetEnumerator())
            {
                while (viewEnumerator.MoveNext())
                {
                    ILegendItemView view = viewEnumerator.Current;
                    callback(view._getLabelView(), context);
                    if (context != null)
                    {
                        if (context._cancel)
                        {
                            return;
                        }
                    }
                }
            }
        }

        /// <inheritdoc/>
        public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> hitProcesser)
        {
            // A z-level mismatch returns null at once and skips the base hit test as well.
            if (_zLevel != zLevel)
            {
                return null;
            }

            IRectangle rectangle = _getRectangle();
            if (rectangle != null)
            {
                if (rectangle.contains(point))
                {
                    // Inside the legend rectangle, mgs() is tried before the content view, and the
                    // first non-null result is returned. A point outside the rectangle, a null
                    // rectangle, or misses on both fall back to the base hit test.
                    IHitTestResult hitResult = mgs()._hitTest(point, zLevel, hitProcesser);
                    if (hitResult != null)
                    {
                        return hitResult;
                    }
                    hitResult = _contentView()._hitTest(point, zLevel, hitProcesser);
                    if (hitResult != null)
                    {
                        return hitResult;
                    }
                }
            }

            return base._hitTest(point, zLevel, hitProcesser);
        }

        /// <inheritdoc/>
        public override IInterfaceQueryable queryInterface(string id)
        {
            // Returns this legend for one specific interface id and defers every other id to the
            // base.
            if (id == ResourceStrings.LookupString("", 58260))
            {
                return this;
            }
            else
            {
                return base.queryInterface(id);
            }
        }
    }
}
