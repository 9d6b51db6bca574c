/*
 * Drives the error-bar overlay for a cartesian plot. It picks a variability calculator from the
 * option's error type and slices each group view into point groups. Each slice is wrapped in a
 * CartesianSeriesItems, which creates the per-point error-bar views. _buildOverlayItemViews must
 * run before useData, because useData only refreshes the groups and item views that the build step
 * recorded. The class also reports orientation and y relation, caches an annotation style, exposes
 * its items as overlay models and supplies a range calculator.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ErrorBarSeriesView<T0, T1, T2> : PlotViewBase<T0, T1, T2>, IOverlayView, IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ICartesianOverlayView, IOverlayCollectionModel, IOverlayOptionModel, IRangePolicyProvider
        where T0 : CartesianPlotView3
        where T1 : IErrorBar
        where T2 : IOverlayDefinition, IDataSource<T1>
    {
        /// <summary>
        /// Filled on the first call to _annotationStyle and never reset in this class, so later
        /// changes to the option's style are not picked up.
        /// </summary>
        private IStyle2 cachedAnnotationStyle;
        /// <summary>
        /// Created lazily. It stays null when the error type has no calculator, and in that case
        /// creation is retried on every call.
        /// </summary>
        private IVariabilityCalculator errorCalculator;
        /// <summary>
        /// Holds every slice built by _buildOverlayItemViews, including slices that produced no
        /// items; useData refreshes all of them.
        /// </summary>
        private readonly System.Collections.Generic.List<IOverlayGroupView> groups;

        public ErrorBarSeriesView(T0 a, T2 b) : base(a, b)
        {
            groups = new System.Collections.Generic.List<IOverlayGroupView>();
        }

        public System.Collections.Generic.List<IOverlayGroupView> _groups()
        {
            return groups;
        }


        /// <summary>
        /// With an orientation value of 0, the answer follows the owner's swap-axes flag. Any other
        /// orientation decides the answer on its own, by comparison with an embedded constant.
        /// </summary>
        public bool _isVertical()
        {
            if (((int)_getOption().orientation == 0 ? 0 : 1) == 0)
            {
                return (_owner._getSwapAxes() ? 1 : 0) == EmbeddedArrays.GetInt(0);
            }

            return (int)_getOption().orientation == EmbeddedArrays.GetInt(2);
        }


        /// <summary>
        /// Returns true when the swap-axes test and _isVertical give the same result.
        /// </summary>
        public bool _isYRelated()
        {
            return (_owner._getSwapAxes() ? 1 : 0) == EmbeddedArrays.GetInt(0) == _isVertical();
        }


        protected IVariabilityCalculator GetErrorCalculator()
        {
            if ((errorCalculator == null ? 0 : 1) == 0)
            {
                errorCalculator = CreateErrorCalculator();
            }

            return errorCalculator;
        }

        /// <summary>
        /// Uses the option's detail level to split the group's cartesian points into slices; each
        /// slice becomes one item group in _buildOverlayItemViews.
        /// </summary>
        protected System.Collections.Generic.List<PointGroupDescriptor> SliceGroupViews(GroupView a)
        {
            GrapeCity.DataVisualization.Options.DetailLevel b = _getOption().detailLevel;
            return new SeriesPointBuilder()._slice(a._getCartesianGroupView(), b, EmbeddedArrays.GetInt(0) != 0);
        }


        /// <summary>
        /// Maps the option's error type to a calculator. The option's value is passed in as the
        /// scale, the percent or the offset where the calculator takes one, and the whole option is
        /// passed for custom errors. Any other error type returns null, which turns both
        /// _buildOverlayItemViews and useData into no-ops.
        /// </summary>
        protected IVariabilityCalculator CreateErrorCalculator()
        {
            T1 a = _getOption();
            GrapeCity.DataVisualization.Options.ErrorBarErrorType b = a.errorType;
            switch (b)
            {
                case GrapeCity.DataVisualization.Options.ErrorBarErrorType.StandardDeviation:
                    return new ScaleFormula
                    {
                        scale = a.value
                    };
                case GrapeCity.DataVisualization.Options.ErrorBarErrorType.StandardError:
                    return new StdDevFormula();
                case GrapeCity.DataVisualization.Options.ErrorBarErrorType.Percentage:
                    return new PercentFormula
                    {
                        percent = a.value
                    };
                case GrapeCity.DataVisualization.Options.ErrorBarErrorType.Fixed:
                    return new FixedErrorCalculator
                    {
                        offset = a.value
                    };
                case GrapeCity.DataVisualization.Options.ErrorBarErrorType.Custom:
                    return new ErrorValueCalculator(a);
            }

            return null;
        }

        protected override IStyle2 CreateDefaultStyle()
        {
            return StyleBuilder._buildStrokeStyle(default(System.Nullable<double>), ResourceStrings.LookupString("", 61608), new System.Nullable<double>((double) EmbeddedArrays.GetInt(1)), null, default(System.Nullable<bool>));
        }

        /// <summary>
        /// Without a calculator nothing is built, not even the base item views.
        /// </summary>
        public override void _buildOverlayItemViews()
        {
            IVariabilityCalculator a = GetErrorCalculator();
            if ((a == null ? 0 : 1) == 0)
            {
                return;
            }

            base._buildOverlayItemViews();
            System.Collections.Generic.List<IOverlayGroupView> b = new System.Collections.Generic.List<IOverlayGroupView>();
            using (System.Collections.Generic.List<GroupView>.Enumerator c = _getGroupViews().GetEnumerator())
            {
                while ((!c.MoveNext() ? 0 : 1) != 0)
                {
                    GroupView d = c.Current;
                    using (System.Collections.Generic.List<PointGroupDescriptor>.Enumerator e = SliceGroupViews(d).GetEnumerator())
                    {
                        while ((!e.MoveNext() ? 0 : 1) != 0)
                        {
                            PointGroupDescriptor f = e.Current;
                            // Each slice becomes its own item group. It is recorded in groups
                            // before its items are created, so useData can refresh it later even
                            // if it is empty now.
                            CartesianSeriesItems<T1, T2, ErrorBarSeriesView<T0, T1, T2>> g = new CartesianSeriesItems<T1, T2, ErrorBarSeriesView<T0, T1, T2>>(this, d, f);

                            System.Collections.Generic.List<IOverlayGroupView> n = groups;
                            IOverlayGroupView[] o = new IOverlayGroupView[EmbeddedArrays.GetInt(1)];
                            o[EmbeddedArrays.GetInt(0)] = g;
                            ArrayExtensions.Append(n, o);

                            g._createOrUpdateItems(a);
                            // Slices whose item count does not exceed an embedded constant are
                            // left out of binding and of item-view registration, but they stay in
                            // groups.
                            if (g._itemViews().Count <= EmbeddedArrays.GetInt(0))
                            {
                                continue;
                            }

                            System.Collections.Generic.List<IOverlayGroupView> p = b;
                            IOverlayGroupView[] q = new IOverlayGroupView[EmbeddedArrays.GetInt(1)];
                            q[EmbeddedArrays.GetInt(0)] = g;
                            ArrayExtensions.Append(p, q);

                            System.Collections.Generic.List<ItemView> r = _itemViews();
                            // The group's error-bar views are converted to ItemView and appended
                            // to the item-view list kept by the base class.
                            ItemView[] h = ArrayExtensions.toArray<IErrorBarPointView>(g._itemViews());
                            ArrayExtensions.Append(r, h);
                        }
                    }
                }
            }

            // Binding to point views waits until every slice has been built, and only the groups
            // collected in b are bound.
            using (System.Collections.Generic.List<IOverlayGroupView>.Enumerator i = b.GetEnumerator())
            {
                while ((!i.MoveNext() ? 0 : 1) != 0)
                {
                    i.Current._bindPointView();
                }
            }
        }

        /// <summary>
        /// Recomputes the items in every recorded group with the current calculator. It then reruns
        /// conditional formatting on every item view so the rule results reflect the new values.
        /// </summary>
        public override void useData()
        {
            IVariabilityCalculator a = GetErrorCalculator();
            if ((a == null ? 0 : 1) == 0)
            {
                return;
            }

            using (System.Collections.Generic.List<IOverlayGroupView>.Enumerator b = groups.GetEnumerator())
            {
                while ((!b.MoveNext() ? 0 : 1) != 0)
                {
                    b.Current._createOrUpdateItems(a);
                }
            }

            using (System.Collections.Generic.List<ItemView>.Enumerator c = _itemViews().GetEnumerator())
            {
                while ((!c.MoveNext() ? 0 : 1) != 0)
                {
                    c.Current._runConditionalFormatRules();
                }
            }
        }

        /// <summary>
        /// Built once from the default style, with the option's style applied and the fill set to
        /// none; every later call returns the same cached object.
        /// </summary>
        public IStyle2 _annotationStyle()
        {
            if ((cachedAnnotationStyle == null ? 0 : 1) == 0)
            {
                IStyle2 a = StyleCloner._styleCloneMaker._cloneOf(_getDefaultStyle());
                T1 b = _getOption();
                ChartStyleConverter._applyStyleOption(a, b.style);
                a.fill = ChartColor._none();
                cachedAnnotationStyle = a;
            }

            return cachedAnnotationStyle;
        }

        public System.Collections.Generic.List<IOverlayItemModel> overlayItems
        {
            get
            {
                // Each item view is turned into an overlay item model, in list order.
                System.Collections.Generic.List<ItemView> a = ArrayExtensions.slice<ItemView>(_itemViews());
                return ArrayExtensions.Map<IOverlayItemModel, ItemView>(a, b => b._toOverlayItemModel());
            }
        }

        public IRangeCalculator buildRangePolicy()
        {
            return new OverlayRangeCalculator2(this);
        }

        /// <summary>
        /// One extra interface identifier resolves to this view; every other identifier is passed
        /// to the base class.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string a)
        {
            return (a == ResourceStrings.LookupString("", 58617)) ? ((IInterfaceQueryable) this) : base.queryInterface(a);
        }
    }
}
