/*
 * An abstract chart view that draws one error bar attached to a point view, with an optional plus
 * side and an optional minus side. The constructor only stores the calculator, the variability
 * result and the point view. _bindPointView must run afterwards to create the two element stores
 * and attach them through a shared agent registry. LayoutCore, RenderCore and _hitTest then act on
 * the plus store, the minus store or both, depending on the option's direction. They do nothing
 * unless the view is attached. Conditional-format and hover rules can override the positive and
 * negative values, and these writes pass straight through to the shared variability result.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// T0 is the error-bar option type that GetOption returns and whose direction drives every
    /// dispatch below. T2 is the owning overlay view, which is constrained to provide both the
    /// definition and the data source.
    /// </summary>
    internal
    abstract
    class
    ErrorBarPointViewBase<
        T0,
        T1,
        T2
    >
    : CartesianViewBase<
        T0,
        T1,
        T2
    >, ItemView, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IErrorBarPointView, IErrorBarModel, IOverlayItemModel
    where T0 : IErrorBar
    where T1 : IOverlayDefinition
    where T2 : ICartesianOverlayView, IDefinitionProvider<T1>, IDataSource<T0>
    {
        /// <summary>
        /// Holds the plus-side elements. It stays null until _bindPointView creates it, and it is
        /// only laid out, rendered or hit-tested when the direction is Plus or Both.
        /// </summary>
        protected
        ErrorBarElementStore<IAttachmentAxis> positiveElements;

        /// <summary>
        /// Holds the minus-side elements. It is created alongside positiveElements and is used only
        /// when the direction is Minus or Both.
        /// </summary>
        protected
        ErrorBarElementStore<IAttachmentAxis> negativeElements;

        /// <summary>
        /// The point view this error bar attaches to, fixed by the constructor. When it is null,
        /// _bindPointView creates nothing and the view never becomes attached through that method.
        /// </summary>
        private readonly
        IPointView _errorBarPointView;

        /// <summary>
        /// The source of PlusValue, minus and JoinValue. It is swapped by _updateData and written
        /// through the positive and negative setters.
        /// </summary>
        private
        IVariabilityResult _errorVariability;

        private
        IVariabilityCalculator variabilityCalculatorValue;

        /// <summary>
        /// When true, RenderCore and _hitTest skip this view, but LayoutCore still lays it out.
        /// </summary>
        private
        bool filteredValue = false;

        /// <summary>
        /// The subclass supplies the registry for the given point view. _bindPointView calls this
        /// once and shares the result between both stores' proxies.
        /// </summary>
        protected
        abstract
        AttachmentAgentRegistry CreateAgentRegistry(IPointView pointView)
        ;

        /// <summary>
        /// A subclass hook that LayoutCore calls after re-initialising both stores, and only when
        /// the variability result's JoinValue is non-null.
        /// </summary>
        protected
        abstract
        void UpdateContents()
        ;

        /// <summary>
        /// Only stores the arguments. No binding or layout happens here, so _bindPointView is
        /// required before the view can count as attached.
        /// </summary>
        public
        ErrorBarPointViewBase(
            T2 owner,
            GroupView section,
            IVariabilityCalculator variabilityCalculator,
            IVariabilityResult errorVariability,
            IPointView errorBarPointView
        )
        :base(
            owner,
            section
        ){
            _variabilityCalculator = variabilityCalculator;
            _errorVariability = errorVariability;
            _errorBarPointView = errorBarPointView;
        }

        /// <summary>
        /// The setter is private, so the calculator can only be assigned from the constructor.
        /// </summary>
        public
        IVariabilityCalculator _variabilityCalculator
        {
            get
            {
                return variabilityCalculatorValue
                ;
            }
            private
            set
            {
                variabilityCalculatorValue = value
                ;
            }
        }

        /// <summary>
        /// The same ErrorBarOverlay kind is also stamped onto every hit-test result built in
        /// _hitTest.
        /// </summary>
        public
        override
        GrapeCity.DataVisualization.Options.ElementType ElementKind
        {
            get
            {
                return GrapeCity.DataVisualization.Options.ElementType.ErrorBarOverlay
                ;
            }
        }

        public
        IVariabilityResult _varibility()
        {
            return _errorVariability
            ;
        }

        public
        IPointView _pointView()
        {
            return _errorBarPointView
            ;
        }

        public
        bool _filtered
        {
            get
            {
                return filteredValue
                ;
            }
            set
            {
                filteredValue = value
                ;
            }
        }

        /// <summary>
        /// Requires parentView to implement both IPointView2 and IPointView. This is the gate for
        /// layout, rendering and hit testing. A null parentView fails the first check and yields
        /// false.
        /// </summary>
        public
        bool _attached()
        {
            if(
                parentView is IPointView2
            )
            {
                return parentView is IPointView
                ;
            }

            return false
            ;
        }

        /// <summary>
        /// The cast relies on the owner implementing ICartesianOverlayView, which the T2 constraint
        /// requires of the constructor's owner argument.
        /// </summary>
        public
        ICartesianOverlayView _errorBarOverlayView()
        {
            return (ICartesianOverlayView)(
                _owner
            )
            ;
        }

        /// <summary>
        /// Reads as null when the direction is Minus, because no plus side is drawn then. For
        /// example, with direction Minus and PlusValue 3, the getter returns null. The setter
        /// ignores the direction and always writes through setPlus.
        /// </summary>
        public
        double? positive
        {
            get
            {
                T0 option = GetOption()
                ;
                if(
                    option.direction == ErrorBarDirection.Minus
                )
                {
                    return null;
                }

                return _varibility(
                ).PlusValue
                ;
            }
            set
            {
                _varibility(
                ).setPlus(
                    value
                )
                ;
            }
        }

        /// <summary>
        /// The mirror of positive. It returns null when the direction is Plus, otherwise the
        /// result's minus value. The setter always writes through setMinus.
        /// </summary>
        public
        double? negative
        {
            get
            {
                T0 option = GetOption()
                ;
                if(
                    option.direction == ErrorBarDirection.Plus
                )
                {
                    return null;
                }

                return _varibility(
                ).minus
                ;
            }
            set
            {
                _varibility(
                ).setMinus(
                    value
                )
                ;
            }
        }

        /// <summary>
        /// Derived on each read from the overlay's _isVertical, so it follows the overlay rather
        /// than being stored here.
        /// </summary>
        public
        GrapeCity.DataVisualization.Options.ErrorBarOrientation orientation
        {
            get
            {
                if(
                    _errorBarOverlayView()._isVertical()
                )
                {
                    return GrapeCity.DataVisualization.Options.ErrorBarOrientation.Vertical;
                }

                else
                {
                    return GrapeCity.DataVisualization.Options.ErrorBarOrientation.Horizontal;
                }
            }
        }

        /// <summary>
        /// Intercepts the "positive" and "negative" rule names. A null value clears the side, and
        /// any other value is converted to a number by HashHelper before going through the matching
        /// setter. All other names fall back to the base handling.
        /// </summary>
        protected
        override
        void SetHoverFromRule(
            string name,
            object value
        )
        {
            if(
                name == "positive"
            )
            {
                this.positive = value == null ? (double?)null : HashHelper._anyObjectToNumber
                (
                    value
                );
            }

            else
            if(
                name == "negative"
            )
            {
                this.negative = value == null ? (double?)null : HashHelper._anyObjectToNumber
                (
                    value
                );
            }

            else
            {
                base.SetHoverFromRule(
                    name,
                    value
                );
            }


            return;

        }

        /// <summary>
        /// Only replaces the result. Nothing is re-laid out here, so the new values take effect at
        /// the next LayoutCore and are read by the positive and negative getters immediately.
        /// </summary>
        public
        void _updateData(
            IVariabilityResult errorVariability
        )
        {
            _errorVariability = errorVariability;
        }

        /// <summary>
        /// Creates fresh plus and minus stores on every call. It binds each store to a proxy over
        /// the same registry, then attaches only if both binds agree.
        /// </summary>
        public
        void _bindPointView()
        {
            if(
                _errorBarPointView != null
            )
            {
                positiveElements = new ErrorBarElementStore<IAttachmentAxis>(
                    null,
                    null,
                    null
                );
                // One registry instance is shared by both proxies, which is what allows both
                // BindAgent calls to return the same agent.
                AttachmentAgentRegistry errorBarStyleObject = CreateAgentRegistry(
                    _errorBarPointView
                );
                IAttachmentAgent positiveObject
                    = positiveElements.BindAgent(
                    new AttachmentAgentProxy(
                        errorBarStyleObject,
                        this
                    )
                );
                negativeElements = new ErrorBarElementStore<IAttachmentAxis>(
                    null,
                    null,
                    null
                );
                IAttachmentAgent negativeObject = negativeElements.BindAgent(
                    new AttachmentAgentProxy(
                        errorBarStyleObject,
                        this
                    )
                );
                // Attachment happens only when both stores returned the identical non-null agent.
                // Otherwise parentView is left unchanged, and _attached keeps whatever answer the
                // existing parent gives.
                if(
                    positiveObject != null && positiveObject == negativeObject
                )
                {
                    positiveObject._onAttached(
                        this
                    )
                    ;
                    // Making the point view the parent is what lets _attached return true,
                    // provided the point view implements both interfaces. It also ties this view's
                    // visibility to that point's visibility.
                    parentView = _errorBarPointView;
                }
            }


            return;

        }

        /// <summary>
        /// Runs the base rules first, then reads "positive" and "negative" rule values and converts
        /// each to a number or null. A value is applied when it is not NaN or when
        /// NumberUtil.TypeOf reports "uu"; otherwise the current value is kept.
        /// </summary>
        public
        override
        void _runConditionalFormatRules()
        {
            base._runConditionalFormatRules(
            );
            var positive = StringHelper._toNumberOrNull(
                GetRuleValue(
                    "positive",
                    EmbeddedArrays.GetDouble(2),
                    false
                )
            );
            if(
                !NumberUtil.isNaN(
                    positive
                ) || NumberUtil.TypeOf(
                    positive
                ) == "uu"
            )
            {
                this.positive = positive;
            }

            var negative = StringHelper._toNumberOrNull(
                GetRuleValue(
                    "negative",
                    EmbeddedArrays.GetDouble(2),
                    false
                )
            );
            if(
                !NumberUtil.isNaN(
                    negative
                ) || NumberUtil.TypeOf(
                    negative
                ) == "uu"
            )
            {
                this.negative = negative;
            }


            return;

        }

        protected
        override
        void LayoutCore(
            IChartRenderer targetBox,
            IRenderContext availSize
        )
        {
            // An unattached view is skipped entirely. Its stores are not touched, so they may
            // still be null.
            if(
                _attached()
            )
            {
                // Both stores are re-initialised on every layout, even when the direction uses
                // only one of them.
                positiveElements._init(
                );
                negativeElements._init(
                );
                // A null JoinValue skips UpdateContents, but the direction-based layout below
                // still runs.
                double? variabilityVal = _varibility(
                ).JoinValue;
                if(
                    variabilityVal != null
                )
                {
                    UpdateContents(
                    )
                    ;
                }


                T0 option = GetOption()
                ;
                // An unrecognised direction returns without laying anything out. Both lays out the
                // plus store first and then the minus store.
                switch(
                    option.direction
                )
                { default: return ;
                    case ErrorBarDirection.Plus:_layoutErrorBar(
                        positiveElements,
                        targetBox,
                        availSize
                    );
                    break;
                    case ErrorBarDirection.Minus:_layoutErrorBar(
                        negativeElements,
                        targetBox,
                        availSize
                    );
                    break;
                    case ErrorBarDirection.Both:_layoutErrorBar(
                        positiveElements,
                        targetBox,
                        availSize
                    );
                    _layoutErrorBar(
                        negativeElements,
                        targetBox,
                        availSize
                    );
                    break;
                }


            }


            return;

        }

        /// <summary>
        /// Styling comes before layout so the element is measured with the style it will be drawn
        /// with.
        /// </summary>
        private
        void _layoutErrorBar(
            ErrorBarElementStore<IAttachmentAxis> errorBar,
            IChartRenderer targetBox,
            IRenderContext availSize
        )
        {
            _applyStyle(
                errorBar
            );
            errorBar._layout(
                targetBox,
                availSize
            );
            return;

        }

        /// <summary>
        /// Starts from _cloneOf applied to the overlay's annotation style, then applies
        /// internalStyle to that result before handing it to the element. This means every call
        /// re-derives the style from the overlay's current annotation style.
        /// </summary>
        private
        void _applyStyle(
            IAnnotation obj
        )
        {
            IStyle2 styleClone = StyleCloner._styleCloneMaker._cloneOf(
                _errorBarOverlayView(
                )._annotationStyle(
                )
            );
            ChartStyleConverter._applyStyleOption(
                styleClone,
                internalStyle
            );
            obj._applyCustomStyle(
                styleClone
            );


            return;

        }

        /// <summary>
        /// An invisible parent hides this view regardless of its own settings. With no parent, the
        /// base class alone decides.
        /// </summary>
        public
        override
        bool _isVisible()
        {
            IView owner = parentView
            ;
            if(
                owner != null
            )
            {
                if(
                    !owner._isVisible(
                    )
                )
                {
                    return false;
                }


            }


            return base._isVisible(
            );
        }

        /// <summary>
        /// Drawing requires the view to be attached and not filtered. The direction decides which
        /// stores are drawn, in the same order as layout.
        /// </summary>
        protected
        override
        void RenderCore(
            IChartRenderer targetBox,
            IRenderContext availSize
        )
        {
            if(
                _attached(
                ) && !_filtered
            )
            {
                T0 option = GetOption()
                ;
                switch(
                    option.direction
                )
                { default: return ;
                    case ErrorBarDirection.Plus:_renderErrorBar(
                        positiveElements,
                        targetBox,
                        availSize
                    );
                    break;
                    case ErrorBarDirection.Minus:_renderErrorBar(
                        negativeElements,
                        targetBox,
                        availSize
                    );
                    break;
                    case ErrorBarDirection.Both:_renderErrorBar(
                        positiveElements,
                        targetBox,
                        availSize
                    );
                    _renderErrorBar(
                        negativeElements,
                        targetBox,
                        availSize
                    );
                    break;
                }


            }


            return;

        }

        private
        void _renderErrorBar(
            ErrorBarElementStore<IAttachmentAxis> errorBar,
            IChartRenderer targetBox,
            IRenderContext availSize
        )
        {
            errorBar._render(
                targetBox,
                availSize
            );
            return;

        }

        /// <summary>
        /// A z-level mismatch is rejected before any other check. The plus side is tested before
        /// the minus side, so a point on both strokes reports the plus hit. If the predicate
        /// rejects that plus hit, null is returned without testing the minus side.
        /// </summary>
        public
        override
        IHitTestResult _hitTest(
            IPoint2 p,
            int zLevel,
            IPredicate<IHitTestResult> predicate
        )
        {
            if(
                _zLevel != zLevel
            )
            {
                return null;
            }

            if(
                _attached(
                ) && !_filtered
            )
            {
                if(
                    _isVisible(
                    )
                )
                {
                    T0 option = GetOption()
                    ;
                    ErrorBarDirection direction = option.direction
                    ;
                    if(
                        direction == ErrorBarDirection.Both || direction == ErrorBarDirection.Plus
                    )
                    {
                        if(
                            positiveElements != null && positiveElements._containStroke(
                                p
                            )
                        )
                        {
                            // The result carries the tested point, this view in both element
                            // slots, and the ErrorBarOverlay kind. The predicate may still veto
                            // it.
                            var hitTestEvent = new ChartPointElement(
                                p,
                                this,
                                this,
                                ElementType.ErrorBarOverlay,
                                null
                            )
                            ;
                            if(
                                predicate != null && ( !predicate.predicate(
                                    hitTestEvent
                                ) )
                            )
                            {
                                return null;
                            }


                            return hitTestEvent;
                        }
                    }

                    if(
                        direction == ErrorBarDirection.Both || direction == ErrorBarDirection.Minus
                    )
                    {
                        if(
                            negativeElements != null && negativeElements._containStroke(
                                p
                            )
                        )
                        {
                            var hitTestEvent = new ChartPointElement(
                                p,
                                this,
                                this,
                                ElementType.ErrorBarOverlay,
                                null
                            )
                            ;
                            if(
                                predicate != null && ( !predicate.predicate(
                                    hitTestEvent
                                ) )
                            )
                            {
                                return null;
                            }


                            return hitTestEvent;
                        }
                    }


                }


            }


            return null;
        }

        /// <summary>
        /// The one id handled here returns this view. Every other id is answered by the base class.
        /// </summary>
        public
        override
        IInterfaceQueryable queryInterface(
            string id
        )
        {
            if(
                id == "e06D3C6"
            )
            {
                return this;
            }


            return base.queryInterface(
                id
            );
        }
    }
}
