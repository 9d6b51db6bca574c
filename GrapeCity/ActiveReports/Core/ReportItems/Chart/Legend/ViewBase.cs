/*
 * Base legend view that takes its settings from three levels of legend options: this legend's own,
 * the plot area's legend and the chart-wide config legend. For most single settings they are
 * checked in that order. It measures, lays out, renders and hit-tests a title beside a content
 * view that subclasses create. MeasureDefault must run before OnLayoutComplete, because layout
 * turns the stored title and content sizes into the scroll rectangle and scroll content size that
 * _canScroll reads. _internalParentView must supply the list view before anything reaches
 * _legendListView, and the scroll container is disposed and recreated on every layout.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// <para>Abstract class as base class for all legend implementation classes.</para>
    /// </summary>
    /// <typeparam name="TLegend">Legend type</typeparam>
    internal abstract class ViewBase<TLegend>:BorderedChartItem<IChartPlot>,ILegendView,IView,IInterfaceQueryable,IRenderable,IHitTestable,IChartElement3,IChartElement2,ICoordinateSystemLayout,IBoundable,IMeasurable,ILayoutable,IDisposableResource,ILabelTraversal,ILegendMarker,IShapesContainer
    where TLegend : ILegend
    {
        /// <summary>
        /// Resource-derived name given to the drawing group that RenderOverlay wraps the legend in.
        /// </summary>
        private readonly string _groupName;
        private readonly ILegendLabelView _titleView;
        /// <summary>
        /// Created on first use by _contentView and reused afterwards.
        /// </summary>
        private ILegendContentView _contentViewInstance;
        /// <summary>
        /// Area the content scrolls within. It is set at the end of OnLayoutComplete and compared
        /// with _scrollContentSize by _canScroll.
        /// </summary>
        private IRectangle _scrollRect;
        /// <summary>
        /// Content size including the padding added during layout. It stays null until
        /// OnLayoutComplete runs to its end, so _getScrollContentSize, and _canScroll for a
        /// scrollable legend, need a completed layout first.
        /// </summary>
        private ISize _scrollContentSize;
        /// <summary>
        /// Disposed before replacement, on empty bounds and in dispose, and recreated on each
        /// layout when _canScroll allows.
        /// </summary>
        private IScrollable _scrollContainer;
        private ILegendOptions _legendOption;
        /// <summary>
        /// Set only through _internalParentView and null until then.
        /// </summary>
        private ILegendListView _listView;
        /// <summary>
        /// Captured once from the legend model in the constructor and exposed as a double through
        /// kind.
        /// </summary>
        private readonly int _kind;

        public IRectangle __scrollRect
        {
            get
            {
                return _scrollRect;
            }
            set
            {
                _scrollRect=value;
            }
        }

        protected readonly TLegend legendModel;
        private string _title;
        private ISize _titleSize;
        /// <summary>
        /// Smallest overflow of the content past the scroll rectangle, in either dimension, at
        /// which _canScroll reports that scrolling is needed.
        /// </summary>
        private readonly double _scrollThreshold=EmbeddedArrays.GetDouble(27);

        /// <summary>
        /// Spacing between title and content, read through the overridable GetItemGap.
        /// </summary>
        private readonly int _itemGap=EmbeddedArrays.GetInt(6);
        /// <summary>
        /// Content size measured in MeasureDefault before the title is added. OnLayoutComplete
        /// starts the scroll content size from this same object.
        /// </summary>
        private ISize _contentLogicSizeValue;

        /// <summary>
        /// Creates the content view.
        /// </summary>
        /// <returns>Content view</returns>
        protected abstract ILegendContentView CreateContentView();
        /// <summary>
        /// Looks up the group name and captures the legend's option object and kind once. The title
        /// view is created here, so it exists before any measure, layout or hit test.
        /// </summary>
        public ViewBase(IChartPlot plotArea,TLegend legend):base(plotArea)
        {
            _groupName=ResourceStrings.LookupString("",63610);
            _option=legend._getLegendOption();
            _titleView=CreateTitleView();
            legendModel=legend;
            _kind=legend.Kind();
        }

        /// <summary>
        /// Creates the title view.
        /// </summary>
        /// <returns>Title view</returns>
        protected ILegendLabelView CreateTitleView()
        {
            return new LegendElement(this);
        }

        /// <summary>
        /// Create scroll
        /// </summary>
        /// <returns>Scroll</returns>
        protected IScrollable CreateScrollContainer()
        {
            return new ScrollableContainer<ILegendView>(this,true,false);
        }

        public ILegendItem _getDefinition()
        {
            TLegend legend=legendModel;
            return legend._getDefinition();
        }

        public void _refresh()
        {
            TLegend legend=legendModel;
            // The model is refreshed against the owning plot area view.
            legend._refresh(_getPlotAreaView());
        }

        public ISize titleSize
        {
            get
            {
                return _titleSize;
            }
            set
            {
                _titleSize=value;
            }
        }

        public ISize _contentLogicSize
        {
            get
            {
                return _contentLogicSizeValue;
            }
            set
            {
                _contentLogicSizeValue=value;
            }
        }

        /// <summary>
        /// Get the legend option considering priority
        /// </summary>
        /// <returns>Legend option</returns>
        public IPositionedItem _legendsOption()
        {
            // Puts the config legend, the plot-area legend and this legend's own option into an
            // array, in that order, and leaves the combining to LegendHelper._mergeOptions.
            IPositionedItem[] options=new IPositionedItem[EmbeddedArrays.GetInt(14)];
            options[EmbeddedArrays.GetInt(0)]=_getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
            options[EmbeddedArrays.GetInt(1)]=_getPlotAreaView()._getDefinition()._plotAreaOption.legend;
            options[EmbeddedArrays.GetInt(2)]=_option;
            return LegendHelper._mergeOptions(options);
        }

        public bool _isVertical()
        {
            // The answer depends on the resolved position. One position value from the embedded
            // table defers to the merged groupOrientation, position 0 gives a fixed table result,
            // and any other position is compared with a further table value. Margin and padding
            // defaults and title measuring choose their axis from this.
            if((int)position==EmbeddedArrays.GetInt(24))
            {
                GrapeCity.DataVisualization.Chart.Orientation? orientation=_legendsOption().groupOrientation;
                GrapeCity.DataVisualization.Chart.Orientation compared=(GrapeCity.DataVisualization.Chart.Orientation)EmbeddedArrays.GetInt(0);
                return ((orientation.GetValueOrDefault()==compared&&orientation.HasValue)?1:0)==EmbeddedArrays.GetInt(0);
            }

            if((int)position==0)
            {
                return EmbeddedArrays.GetInt(1)!=0;
            }

            return (int)position==EmbeddedArrays.GetInt(2);
        }

        public virtual MarginOption _margin()
        {
            // Starts from a default whose two values swap places between the vertical and
            // horizontal layouts. It is then replaced by the whole margin object from the config
            // legend, then the plot-area legend, then this legend's own option, so the last one
            // set wins and sides are never merged.
            MarginOption margin=_isVertical()?MarginBuilder._buildMargin(EmbeddedArrays.GetDouble(0),EmbeddedArrays.GetInt(60),EmbeddedArrays.GetDouble(0),
            EmbeddedArrays.GetInt(60)):MarginBuilder._buildMargin(EmbeddedArrays.GetInt(60),EmbeddedArrays.GetDouble(0),EmbeddedArrays.GetInt(60),EmbeddedArrays.GetDouble(0));
            ILegend2 configLegend=_getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
            if(configLegend!=null&&configLegend.margin!=null)
            {
                margin=configLegend.margin;
            }

            ILegend2 plotAreaLegend=_getPlotAreaView()._getDefinition()._plotAreaOption.legend;
            if(plotAreaLegend!=null&&plotAreaLegend.margin!=null)
            {
                margin=plotAreaLegend.margin;
            }

            if(_option.margin!=null)
            {
                margin=_option.margin;
            }

            return margin;
        }

        protected GrapeCity.DataVisualization.Options.HAlign? GetHAlign()
        {
            // Alignment applies only to a scrollable legend. Otherwise null is returned and
            // GetOffsetX and GetOffsetY fall back to their default offset.
            if(_scrollable())
            {
                return _option.hAlign;
            }

            return default;
        }

        protected GrapeCity.DataVisualization.Options.VAlign? GetVAlign()
        {
            if(_scrollable())
            {
                return _option.vAlign;
            }

            return default;
        }

        public GrapeCity.DataVisualization.Options.LegendPosition position
        {
            get
            {
                return _position();
            }
        }

        public double? _ellipsize()
        {
            // Always null, so this base view sets no ellipsis width.
            return default;
        }

        public GrapeCity.DataVisualization.Chart.Orientation _orientation()
        {
            // The first orientation that is set wins, looking at this legend's option, then the
            // plot-area legend, then the config legend. When none is set, _toNonNullEnum supplies
            // a default taken from the embedded table.
            GrapeCity.DataVisualization.Chart.Orientation? orientation=_option.orientation;
            if(!orientation.HasValue)
            {
                ILegend2 plotAreaLegend=_getPlotAreaView()._getDefinition()._plotAreaOption.legend;
                orientation=plotAreaLegend==null?default:plotAreaLegend.orientation;
            }

            if(!orientation.HasValue)
            {
                ILegend2 configLegend=_getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
                orientation=configLegend==null?default:configLegend.orientation;
            }

            return EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Chart.Orientation>(orientation,
            (GrapeCity.DataVisualization.Chart.Orientation)EmbeddedArrays.GetInt(1));
        }

        public IColor _iconColor()
        {
            // Returns the first icon color found, looking in this legend's style, then the
            // plot-area legend's, then the config legend's, and null when none sets one. Unlike
            // _getStyle, nothing is layered.
            LegendStyleOption style=_option.style;
            IColorOption color=style!=null?style.iconColor:null;
            if(color!=null)
            {
                return ChartStyleConverter._colorFromOption(color);
            }

            ILegend2 legend=_getPlotAreaView()._getDefinition()._plotAreaOption.legend;
            color=(legend!=null&&legend.style!=null)?legend.style.iconColor:null;
            if(color!=null)
            {
                return ChartStyleConverter._colorFromOption(color);
            }

            legend=_getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
            color=(legend!=null&&legend.style!=null)?legend.style.iconColor:null;
            if(color!=null)
            {
                return ChartStyleConverter._colorFromOption(color);
            }

            return null;
        }

        public override IInterfaceQueryable queryInterface(string name)
        {
            // Returns this view for a fixed set of interface names looked up from resources and
            // passes every other name to the base class.
            if(name==ResourceStrings.LookupString("",58451)||name==ResourceStrings.LookupString("",63594)||name==ResourceStrings.LookupString("",57492)||name==ResourceStrings.LookupString("",
            59249)||name==ResourceStrings.LookupString("",57888))
            {
                return this;
            }

            return base.queryInterface(name);
        }

        /// <summary>
        /// Get outline shape
        /// </summary>
        /// <returns>Shape</returns>
        public IShape _shape()
        {
            // Built from the center and size of the current rectangle; shapes wraps it in a
            // one-item list.
            return new RotatedRectangle(_getRectangle().center.x,_getRectangle().center.y,_getRectangle().width,
            _getRectangle().height,EmbeddedArrays.GetDouble(0));
        }

        /// <summary>
        /// Title position
        /// </summary>
        /// <returns>Title position</returns>
        public GrapeCity.DataVisualization.Options.Position _titlePosition()
        {
            // Resolved from this legend's option, then the plot-area legend, then the config
            // legend, with a default from the embedded table when none is set.
            GrapeCity.DataVisualization.Options.Position? titlePosition=_option.titlePosition;
            if(!titlePosition.HasValue)
            {
                ILegend2 plotAreaLegend=_getPlotAreaView()._getDefinition()._plotAreaOption.legend;
                titlePosition=plotAreaLegend==null?default:plotAreaLegend.titlePosition;
            }

            if(!titlePosition.HasValue)
            {
                ILegend2 configLegend=_getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
                titlePosition=configLegend==null?default:configLegend.titlePosition;
            }

            return EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.Position>(titlePosition,
            (GrapeCity.DataVisualization.Options.Position)EmbeddedArrays.GetInt(1));
        }

        /// <summary>
        /// Legend display position
        /// </summary>
        /// <returns>Legend display position</returns>
        public GrapeCity.DataVisualization.Options.LegendPosition _position()
        {
            // Uses the same three-level lookup as _titlePosition, with a separate table default.
            // MeasureDefault, OnLayoutComplete, RenderContent and _isVisible all treat the None
            // result as a hidden legend.
            GrapeCity.DataVisualization.Options.LegendPosition? legendPosition=_option.position;
            if(!legendPosition.HasValue)
            {
                ILegend2 plotAreaLegend=_getPlotAreaView()._getDefinition()._plotAreaOption.legend;
                legendPosition=plotAreaLegend==null?default:plotAreaLegend.position;
            }

            if(!legendPosition.HasValue)
            {
                ILegend2 configLegend=_getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
                legendPosition=configLegend==null?default:configLegend.position;
            }

            return EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.LegendPosition>(legendPosition,
            (GrapeCity.DataVisualization.Options.LegendPosition)EmbeddedArrays.GetInt(2));
        }

        /// <summary>
        /// Label position
        /// </summary>
        /// <returns>Label position</returns>
        public GrapeCity.DataVisualization.Options.Position _labelPosition()
        {
            // Only two levels are consulted here; the config legend's label position is never
            // read.
            GrapeCity.DataVisualization.Options.Position? labelPosition=_option.labelPosition;
            if(!labelPosition.HasValue)
            {
                ILegend2 plotAreaLegend=_getPlotAreaView()._getDefinition()._plotAreaOption.legend;
                labelPosition=plotAreaLegend==null?default:plotAreaLegend.labelPosition;
            }

            return EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.Position>(labelPosition,
            (GrapeCity.DataVisualization.Options.Position)EmbeddedArrays.GetInt(2));
        }

        protected ILegendLabelView TitleView()
        {
            return _titleView;
        }

        public ILegendContentView _contentView()
        {
            // CreateContentView is called on the first request only, so a subclass must be able to
            // build its content view by the first measure or layout.
            if(_contentViewInstance==null)
            {
                _contentViewInstance=CreateContentView();
            }

            return _contentViewInstance;
        }

        protected virtual double GetItemGap()
        {
            return _itemGap;
        }

        protected override PaddingOption GetMargin()
        {
            // Returns a padding object: the first one set on this legend, the plot-area legend or
            // the config legend, taken whole. If none is set, it returns a default built along the
            // axis chosen by _isVertical.
            PaddingOption padding=_option.padding;
            if(padding!=null)
            {
                return padding;
            }

            ILegend2 plotAreaLegend=_getPlotAreaView()._getDefinition()._plotAreaOption.legend;
            padding=plotAreaLegend!=null?plotAreaLegend.padding:null;
            if(padding!=null)
            {
                return padding;
            }

            ILegend2 configLegend=_getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
            padding=configLegend!=null?configLegend.padding:null;
            if(padding!=null)
            {
                return padding;
            }

            if(_isVertical())
            {
                return PaddingBuilder._buildPadding(EmbeddedArrays.GetInt(60),default(double?),EmbeddedArrays.GetInt(60),default(double?));
            }

            return PaddingBuilder._buildPadding(default(double?),EmbeddedArrays.GetInt(60),default(double?),EmbeddedArrays.GetInt(60));
        }

        /// <summary>
        /// Gets the full text of the legend
        /// </summary>
        public string title
        {
            get
            {
                return _getTitle();
            }
        }

        public double kind
        {
            get
            {
                return _kind;
            }
        }

        /// <summary>
        /// Gets the full text of the legend
        /// </summary>
        public string _getTitle()
        {
            // Computed once and cached. It is the option's title when one is set; otherwise it is
            // each distinct non-null model label in first-seen order, joined with a resource
            // separator. Labels A, null, B, A give A and B joined. _title is never cleared, so
            // later changes to the labels or the option are not picked up.
            if(_title==null)
            {
                if(_option!=null&&_option.title!=null)
                {
                    _title=_option.title;
                }
                else
                {
                    System.Collections.Generic.List<string> labels=new System.Collections.Generic.List<string>();
                    TLegend legend=legendModel;
                    foreach(string label in legend._labels)
                    {
                        if(label!=null&&ArrayExtensions.indexOf<string>(labels,label)==-1)
                        {
                            string[] items=new string[EmbeddedArrays.GetInt(1)];
                            items[EmbeddedArrays.GetInt(0)]=label;
                            ArrayExtensions.Append<string>(labels,items);
                        }
                    }

                    _title=ArrayExtensions.Join<string>(labels,ResourceStrings.LookupString("",57895));
                }
            }

            return _title;
        }

        protected override IMeasureResult MeasureDefault(IChartRenderer renderer,ISize size)
        {
            // A hidden legend measures as zero size. Otherwise the title is measured first and its
            // extent plus the item gap is removed from the available size along the title's side.
            // The content is measured in what remains, then the title is added back and the cross
            // dimension is raised to at least the title's. For a left title 40 wide and 50 high,
            // gap g and content measuring 100 by 30, the result is 140 + g wide and 50 high.
            if(_position()==GrapeCity.DataVisualization.Options.LegendPosition.None)
            {
                return new MeasureResult(GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0),EmbeddedArrays.GetDouble(0)));
            }

            renderer.beginTransform();
            ISize measuredTitle=MeasureTitle(renderer,size);
            titleSize=measuredTitle.clone();
            // Cloned so the subtractions below do not alter the caller's size.
            size=size.clone();
            GrapeCity.DataVisualization.Options.Position titlePosition=_titlePosition();
            switch(titlePosition)
            {
                case GrapeCity.DataVisualization.Options.Position.Left:
                case GrapeCity.DataVisualization.Options.Position.Right:
                {
                    if(measuredTitle.width>EmbeddedArrays.GetDouble(0))
                    {
                        size.width-=measuredTitle.width+GetItemGap();
                    }

                    break;
                }

                case GrapeCity.DataVisualization.Options.Position.Top:
                case GrapeCity.DataVisualization.Options.Position.Bottom:
                {
                    if(measuredTitle.height>EmbeddedArrays.GetDouble(0))
                    {
                        size.height-=measuredTitle.height+GetItemGap();
                    }

                    break;
                }
            }

            IMeasureResult result=_contentView()._measure(renderer,size);
            // Saved before the title is added back; OnLayoutComplete uses it as the content's own
            // size.
            _contentLogicSize=result.Size.clone();
            switch(titlePosition)
            {
                case GrapeCity.DataVisualization.Options.Position.Left:
                case GrapeCity.DataVisualization.Options.Position.Right:
                {
                    if(measuredTitle.width>EmbeddedArrays.GetDouble(0))
                    {
                        result.Size.width+=measuredTitle.width+GetItemGap();
                    }

                    if(result.Size.height<measuredTitle.height)
                    {
                        result.Size.height=measuredTitle.height;
                    }

                    break;
                }

                case GrapeCity.DataVisualization.Options.Position.Top:
                case GrapeCity.DataVisualization.Options.Position.Bottom:
                {
                    if(measuredTitle.height>EmbeddedArrays.GetDouble(0))
                    {
                        result.Size.height+=measuredTitle.height+GetItemGap();
                    }

                    if(result.Size.width<measuredTitle.width)
                    {
                        result.Size.width=measuredTitle.width;
                    }

                    break;
                }
            }

            renderer.restoreTransform();
            return result;
        }

        /// <summary>
        /// Gets the size of the legend title object
        /// </summary>
        protected ISize MeasureTitle(IChartRenderer renderer,ISize size)
        {
            ISize measureSize=size.clone();
            // For a vertical legend the title width is limited to the smaller of the group's
            // maximum width and the available width, or else to the group width. That limit, or
            // the plot area width when neither is set, applies only when the title has a non-zero
            // text overflow mode, and stroke and padding are then removed. Otherwise the title is
            // measured against the full available size.
            if(_isVertical())
            {
                double? width=default;
                double? groupWidth=_legendListView()._groupWidth();
                double? groupMaxWidth=_legendListView()._groupMaxWidth();
                if(groupMaxWidth.HasValue)
                {
                    double?[] widths=new double?[EmbeddedArrays.GetInt(2)];
                    widths[EmbeddedArrays.GetInt(0)]=groupMaxWidth;
                    widths[EmbeddedArrays.GetInt(1)]=measureSize.width;
                    width=MathHelper.min(widths);
                }
                else if(groupWidth.HasValue)
                {
                    width=groupWidth;
                }

                if((int)TitleView()._textOverflow()!=0)
                {
                    measureSize.width=width.HasValue?width.Value:_getPlotAreaView()._getRectangle().width;
                    measureSize=_calculateMeasureSize(renderer,measureSize,TitleView()._textOverflow());
                }
            }

            return TitleView()._measure(renderer,measureSize).Size;
        }

        /// <summary>
        /// Gets the size left after removing the stroke width and the padding.
        /// </summary>
        /// <param name="context">A context that supports graphics</param>
        /// <param name="size">Size</param>
        /// <param name="overflow">Text overflow</param>
        public ISize _calculateMeasureSize(IChartRenderer context,ISize size,
        GrapeCity.DataVisualization.Options.TextOverflow overflow)
        {
            ISize result=size.clone();
            // When the stroke is positive, a copy of the size shrinks by the stroke width times a
            // table factor in each dimension. It then shrinks by the padding from GetMargin,
            // counting missing sides as zero; padding of 5 left and 8 right takes 13 off the
            // width.
            if(context.strokeWidth.HasValue&&context.strokeWidth.GetValueOrDefault()>EmbeddedArrays.GetDouble(0))
            {
                double h=context.strokeWidth.Value;
                result.width-=EmbeddedArrays.GetDouble(24)*h;
                result.height-=EmbeddedArrays.GetDouble(24)*h;
            }

            PaddingOption margin=GetMargin();
            if(margin!=null)
            {
                double marginLeft=margin.left!=null?margin.left.value:EmbeddedArrays.GetDouble(0);
                double marginTop=margin.top!=null?margin.top.value:EmbeddedArrays.GetDouble(0);
                double marginRight=margin.right!=null?margin.right.value:EmbeddedArrays.GetDouble(0);
                double marginBottom=margin.bottom!=null?margin.bottom.value:EmbeddedArrays.GetDouble(0);
                result.width-=(marginLeft+marginRight);
                result.height-=(marginTop+marginBottom);
            }

            return result;
        }

        /// <summary>
        /// Gets the clipping region of the legend
        /// </summary>
        /// <returns>A Rectangle</returns>
        private IRectangle GetClipRectangle()
        {
            // The overlap of the legend list's rectangle with the plot area's, used to clip a
            // scrollable legend.
            IRectangle[] rectangles=new IRectangle[EmbeddedArrays.GetInt(2)];
            rectangles[EmbeddedArrays.GetInt(0)]=_legendListView()._getRectangle();
            rectangles[EmbeddedArrays.GetInt(1)]=this._getPlotAreaView()._getRectangle();
            return RectangleHelper._intersectionOfRectangle(rectangles);
        }

        protected override void OnLayoutComplete(IChartRenderer renderer,IRectangle bounds,IRenderContext context)
        {
            // A hidden legend lays nothing out and leaves any existing scroll container as it is.
            if(_position()==GrapeCity.DataVisualization.Options.LegendPosition.None)
            {
                return;
            }

            // The incoming bounds are replaced by LayoutRectangle, and a scrollable legend is
            // further clipped to the overlap of list and plot area.
            bounds=LayoutRectangle;
            if(_scrollable())
            {
                IRectangle[] rectangles=new IRectangle[EmbeddedArrays.GetInt(2)];
                rectangles[EmbeddedArrays.GetInt(0)]=GetClipRectangle();
                rectangles[EmbeddedArrays.GetInt(1)]=bounds;
                bounds=RectangleHelper._intersectionOfRectangle(rectangles);
            }

            // With no area left, the scroll container is released and neither the title nor the
            // content is laid out.
            if(bounds.height<=EmbeddedArrays.GetDouble(0)||bounds.width<=EmbeddedArrays.GetDouble(0))
            {
                renderer.beginTransform();
                if(_scrollContainer!=null)
                {
                    _scrollContainer.dispose();
                    _scrollContainer=null;
                }

                renderer.restoreTransform();
                return;
            }

            renderer.beginTransform();
            // The legend's size is the inner rectangle of a rectangle with the original legend
            // size held by the context. The alignment offsets then place it within bounds.
            ISize originalSize=context._originalLegendSize;
            IRectangle inner=ComputeInnerRectangle(renderer,GeometryFactory.buildRectangle(EmbeddedArrays.GetDouble(0),EmbeddedArrays.GetDouble(0),originalSize.width,originalSize.height));
            ISize legendSize=originalSize.clone();
            legendSize.width=inner.width;
            legendSize.height=inner.height;
            IRectangle legendRect=GeometryFactory.buildRectangle(bounds.left+GetOffsetX(legendSize,bounds.size),bounds.top+GetOffsetY(legendSize,bounds.size),
            legendSize.width,legendSize.height);
            // The title box starts as the legend box but is pulled back to the bounds in any
            // dimension where the legend overflows them.
            IRectangle titleRect=legendRect.clone();
            if(legendRect.width>bounds.width)
            {
                titleRect.left=bounds.left;
                titleRect.width=bounds.width;
            }

            if(legendRect.height>bounds.height)
            {
                titleRect.top=bounds.top;
                titleRect.height=bounds.height;
            }

            GrapeCity.DataVisualization.Options.Position titlePosition=_titlePosition();
            ISize measuredTitle=TitleView()._measure(renderer,bounds.size).Size;
            // For one title position value from the embedded table, the title collapses to an
            // empty box at the corner. That zero size also drops the gap further down.
            if((int)titlePosition==EmbeddedArrays.GetInt(19))
            {
                measuredTitle=GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0),EmbeddedArrays.GetDouble(0));
                titleRect=GeometryFactory.buildRectangle(titleRect.left,titleRect.top,measuredTitle.width,measuredTitle.height);
            }
            else
            {
                // Left and right titles sit at that edge, and top and bottom titles at theirs. In
                // the other dimension, the spare space is divided by a table factor to give the
                // offset.
                switch(titlePosition)
                {
                    case GrapeCity.DataVisualization.Options.Position.Left:
                    {
                        titleRect=GeometryFactory.buildRectangle(titleRect.left,titleRect.top+(titleRect.height-measuredTitle.height)/EmbeddedArrays.GetDouble(24),
                        measuredTitle.width,measuredTitle.height);
                        break;
                    }

                    case GrapeCity.DataVisualization.Options.Position.Right:
                    {
                        titleRect=GeometryFactory.buildRectangle(titleRect.left+(titleRect.width-measuredTitle.width),titleRect.top+(titleRect.height-measuredTitle.height)/EmbeddedArrays.GetDouble(24),
                        measuredTitle.width,measuredTitle.height);
                        break;
                    }

                    case GrapeCity.DataVisualization.Options.Position.Top:
                    {
                        titleRect=GeometryFactory.buildRectangle(titleRect.left+(titleRect.width-measuredTitle.width)/EmbeddedArrays.GetDouble(24),titleRect.top,
                        measuredTitle.width,measuredTitle.height);
                        break;
                    }

                    case GrapeCity.DataVisualization.Options.Position.Bottom:
                    {
                        titleRect=GeometryFactory.buildRectangle(titleRect.left+(titleRect.width-measuredTitle.width)/EmbeddedArrays.GetDouble(24),titleRect.top+(titleRect.height-measuredTitle.height),
                        measuredTitle.width,measuredTitle.height);
                        break;
                    }
                }
            }

            TitleView()._layout(renderer,titleRect,context);
            double gap=GetItemGap();
            // No gap is kept beside an empty title.
            if(titleRect.width==EmbeddedArrays.GetDouble(0)||titleRect.height==EmbeddedArrays.GetDouble(0))
            {
                gap=EmbeddedArrays.GetDouble(0);
            }

            // The content edges start at the legend's top-left and at the right and bottom of the
            // bounds. The title's side then moves one edge inward past the title and gap, and
            // contentRect loses the same amount. A left title at x 10 and 30 wide, with gap 4,
            // puts the content's left at 44 and takes 34 off its width.
            double left=legendRect.left;
            double top=legendRect.top;
            double right=bounds.right;
            double bottom=bounds.bottom;
            // This is the stored measured-size object itself, not a copy, so the padding added
            // below also changes _contentLogicSize until MeasureDefault replaces it.
            ISize contentSize=_contentLogicSize;
            PaddingOption padding=GetMargin();
            IRectangle contentRect=legendRect.clone();
            switch(titlePosition)
            {
                case GrapeCity.DataVisualization.Options.Position.Left:
                {
                    left=titleRect.right+gap;
                    contentRect.width-=titleRect.width+gap;
                    break;
                }

                case GrapeCity.DataVisualization.Options.Position.Right:
                {
                    right=titleRect.left-gap;
                    contentRect.width-=titleRect.width+gap;
                    break;
                }

                case GrapeCity.DataVisualization.Options.Position.Top:
                {
                    top=titleRect.bottom+gap;
                    contentRect.height-=titleRect.height+gap;
                    break;
                }

                case GrapeCity.DataVisualization.Options.Position.Bottom:
                {
                    bottom=titleRect.top-gap;
                    contentRect.height-=titleRect.height+gap;
                    break;
                }
            }

            contentRect.left=left;
            contentRect.top=top;
            // The content view gets this rectangle first; once the scroll edges are worked out, it
            // is given the scroll rectangle instead.
            _contentView()._layout(renderer,contentRect,context);
            // A missing stroke width is replaced by a table value before it is used to pull scroll
            // edges inside the clip rectangle.
            double? strokeWidth=_getStyle().strokeWidth;
            if(!strokeWidth.HasValue)
            {
                strokeWidth=EmbeddedArrays.GetDouble(0);
            }

            // With padding, the scroll area grows outward. When the legend starts at the left or
            // top of the bounds and the title is not on that side, the edge moves back by that
            // padding and the content size grows by it. On the right and bottom, when the width or
            // height test against a table value holds and no title is on that side, the content
            // size grows by the padding and the edge moves out by it. A scrollable legend's edge
            // stops at the clip rectangle's edge less the stroke width.
            if(padding!=null)
            {
                double paddingLeft=(padding.left!=null)?padding.left.value:EmbeddedArrays.GetDouble(0);
                double paddingTop=(padding.top!=null)?padding.top.value:EmbeddedArrays.GetDouble(0);
                double paddingRight=(padding.right!=null)?padding.right.value:EmbeddedArrays.GetDouble(0);
                double paddingBottom=(padding.bottom!=null)?padding.bottom.value:EmbeddedArrays.GetDouble(0);
                if(legendRect.left==bounds.left)
                {
                    if(titlePosition!=GrapeCity.DataVisualization.Options.Position.Left)
                    {
                        left-=paddingLeft;
                        contentSize.width+=paddingLeft;
                    }
                }

                if(legendRect.width>bounds.width||legendRect.width-bounds.width<EmbeddedArrays.GetDouble(48))
                {
                    if(titlePosition!=GrapeCity.DataVisualization.Options.Position.Right)
                    {
                        contentSize.width+=paddingRight;
                        if(this._scrollable())
                        {
                            double?[] candidates=new double?[EmbeddedArrays.GetInt(2)];
                            candidates[EmbeddedArrays.GetInt(0)]=GetClipRectangle().right-strokeWidth;
                            candidates[EmbeddedArrays.GetInt(1)]=right+paddingRight;
                            right=MathHelper.min(candidates);
                        }
                        else
                        {
                            right+=paddingRight;
                        }
                    }
                }

                if(legendRect.top==bounds.top&&titlePosition!=GrapeCity.DataVisualization.Options.Position.Top)
                {
                    top-=paddingTop;
                    contentSize.height+=paddingTop;
                }

                if((legendRect.height>bounds.height||legendRect.height-bounds.height<EmbeddedArrays.GetDouble(48))&&(titlePosition!=GrapeCity.DataVisualization.Options.Position.Bottom))
                {
                    contentSize.height+=paddingBottom;
                    if(this._scrollable())
                    {
                        double?[] candidates=new double?[EmbeddedArrays.GetInt(2)];
                        candidates[EmbeddedArrays.GetInt(0)]=GetClipRectangle().bottom-strokeWidth;
                        candidates[EmbeddedArrays.GetInt(1)]=bottom+paddingBottom;
                        bottom=MathHelper.min(candidates);
                    }
                    else
                    {
                        bottom+=paddingBottom;
                    }
                }
            }
            else
            {
                // Without padding only the right and bottom edges can change, and only for a
                // scrollable legend, where they are limited to the clip rectangle's edge less the
                // stroke width.
                if((legendRect.width>bounds.width||legendRect.width-bounds.width<EmbeddedArrays.GetDouble(48))&&(titlePosition!=GrapeCity.DataVisualization.Options.Position.Right))
                {
                    if(this._scrollable())
                    {
                        double?[] candidates=new double?[EmbeddedArrays.GetInt(2)];
                        candidates[EmbeddedArrays.GetInt(0)]=GetClipRectangle().right-strokeWidth;
                        candidates[EmbeddedArrays.GetInt(1)]=right;
                        right=MathHelper.min(candidates);
                    }
                }

                if((legendRect.height>bounds.height||legendRect.height-bounds.height<EmbeddedArrays.GetDouble(48))&&(titlePosition!=GrapeCity.DataVisualization.Options.Position.Bottom))
                {
                    if(this._scrollable())
                    {
                        double?[] candidates=new double?[EmbeddedArrays.GetInt(2)];
                        candidates[EmbeddedArrays.GetInt(0)]=GetClipRectangle().bottom-strokeWidth;
                        candidates[EmbeddedArrays.GetInt(1)]=bottom;
                        bottom=MathHelper.min(candidates);
                    }
                }
            }

            // The scroll rectangle spans the four computed edges and becomes the content view's
            // rectangle. The content size is cloned so later changes to the measured size do not
            // reach it.
            _scrollContentSize=contentSize.clone();
            this.__scrollRect=GeometryFactory.buildRectangle(left,top,right-left,bottom-top);
            this._contentView()._setRectangle(this.__scrollRect);
            renderer.restoreTransform();
            // The old scroll container is always released, and a new one is created only when the
            // content overflows enough for _canScroll.
            if(_scrollContainer!=null)
            {
                _scrollContainer.dispose();
                _scrollContainer=null;
            }

            if(_canScroll())
            {
                _scrollContainer=CreateScrollContainer();
            }
        }

        /// <summary>
        /// Gets the location X of the legend
        /// </summary>
        /// <param name="legendSize">Measure size of the legend</param>
        /// <param name="legendDrawSize">Actual display size of the legend</param>
        private double GetOffsetX(ISize legendSize,ISize legendDrawSize)
        {
            // The reference width is the larger of the draw width and the legend width, so a
            // legend wider than its space gets no right or center shift. Right alignment gives the
            // spare width, and center divides it by a table factor; for a draw width of 300 and a
            // legend width of 200, right alignment gives 100.
            double width=legendDrawSize.width;
            if(legendDrawSize.width<legendSize.width)
            {
                width=legendSize.width;
            }

            GrapeCity.DataVisualization.Options.HAlign? align=GetHAlign();
            if(!align.HasValue)
            {
                return EmbeddedArrays.GetDouble(0);
            }

            GrapeCity.DataVisualization.Options.HAlign value=align.GetValueOrDefault();
            if(value==GrapeCity.DataVisualization.Options.HAlign.Right)
            {
                return width-legendSize.width;
            }

            if(value==GrapeCity.DataVisualization.Options.HAlign.Center)
            {
                return (width-legendSize.width)/EmbeddedArrays.GetDouble(24);
            }

            return EmbeddedArrays.GetDouble(0);
        }

        /// <summary>
        /// Gets the location Y of the legend
        /// </summary>
        /// <param name="legendSize">Measure size of the legend</param>
        /// <param name="legendDrawSize">Actual display size of the legend</param>
        private double GetOffsetY(ISize legendSize,ISize legendDrawSize)
        {
            // Vertical counterpart of GetOffsetX: bottom alignment gives the spare height, and
            // middle divides it by a table factor.
            double height=legendDrawSize.height;
            if(legendDrawSize.height<legendSize.height)
            {
                height=legendSize.height;
            }

            GrapeCity.DataVisualization.Options.VAlign? align=GetVAlign();
            if(!align.HasValue)
            {
                return EmbeddedArrays.GetDouble(0);
            }

            GrapeCity.DataVisualization.Options.VAlign value=align.GetValueOrDefault();
            if(value==GrapeCity.DataVisualization.Options.VAlign.Bottom)
            {
                return height-legendSize.height;
            }

            if(value==GrapeCity.DataVisualization.Options.VAlign.Middle)
            {
                return (height-legendSize.height)/EmbeddedArrays.GetDouble(24);
            }

            return EmbeddedArrays.GetDouble(0);
        }

        /// <summary>
        /// Gets the bounds of the legend
        /// </summary>
        /// <returns>A Rectangle</returns>
        private IRectangle GetBounds()
        {
            // A non-scrollable legend uses its own rectangle; a scrollable one is clipped to the
            // legend list's rectangle.
            if(!this._scrollable())
            {
                return this._getRectangle();
            }

            IRectangle[] rectangles=new IRectangle[EmbeddedArrays.GetInt(2)];
            rectangles[EmbeddedArrays.GetInt(0)]=_legendListView()._getRectangle();
            rectangles[EmbeddedArrays.GetInt(1)]=this._getRectangle();
            return RectangleHelper._intersectionOfRectangle(rectangles);
        }

        protected override void RenderBackground(IChartRenderer renderer,IRenderContext context)
        {
            renderer.beginTransform();
            StyleBuilder._applyStyle(renderer,_getStyle());
            // The background is drawn only when the fill isn't transparent or the stroke is
            // positive. The rectangle is moved in by the stroke width divided by a table factor
            // and shrunk by the full stroke width.
            if(!ColorBuilder._isTransparent(renderer.fill)||(renderer.strokeWidth.HasValue&&renderer.strokeWidth.GetValueOrDefault()>EmbeddedArrays.GetDouble(0)))
            {
                IRectangle bounds=GetBounds();
                double strokeWidth=renderer.strokeWidth.GetValueOrDefault();
                renderer.drawRect(bounds.left+strokeWidth/EmbeddedArrays.GetDouble(24),bounds.top+strokeWidth/EmbeddedArrays.GetDouble(24),bounds.width-strokeWidth,bounds.height-strokeWidth,null,
                null);
            }

            renderer.restoreTransform();
        }

        protected override void RenderOverlay(IChartRenderer renderer,IRenderContext context)
        {
            IRectangle bounds=GetBounds();
            // The group's region uses the possibly clipped bounds, while the content inside is
            // rendered from the inner rectangle of the full, unclipped rectangle.
            IShapeRegion region=RegionBuilder.defaultRegionBuilder.buildRectangleRegion(new double?(bounds.left),new double?(bounds.top),
            new double?(bounds.width),new double?(bounds.height));
            renderer.drawGroup(_groupName,region,null,new ChartViewAction(groupRenderer=>
            {
                IRectangle inner=ComputeInnerRectangle(groupRenderer,_getRectangle());
                RenderContent(groupRenderer,inner,context);
            }));
        }

        protected override void RenderContent(IChartRenderer renderer,IRectangle bounds,IRenderContext context)
        {
            // Nothing is drawn for a hidden legend or empty bounds; otherwise the title is
            // rendered before the content.
            if(_position()==GrapeCity.DataVisualization.Options.LegendPosition.None)
            {
                return;
            }

            if(bounds.width<=EmbeddedArrays.GetDouble(0)||bounds.height<=EmbeddedArrays.GetDouble(0))
            {
                return;
            }

            renderer.beginTransform();
            RenderTitle(renderer,context);
            RenderContent(renderer,context);
            renderer.restoreTransform();
        }

        protected void RenderTitle(IChartRenderer renderer,IRenderContext context)
        {
            TitleView()._render(renderer,context);
        }

        /// <summary>
        /// Draws nothing here; subclasses override it to draw their items.
        /// </summary>
        protected virtual void RenderContent(IChartRenderer renderer,IRenderContext context)
        {
        }

        public virtual bool _scrollable()
        {
            // Depends on the number of legend views in the list, compared with a table value, and
            // needs the list view set through _internalParentView.
            return _legendListView()._legendViews().Count==EmbeddedArrays.GetInt(1);
        }

        public ISize _getScrollContentSize()
        {
            // Returns a copy so callers cannot change the stored size; layout must have completed
            // first.
            return _scrollContentSize.clone();
        }

        public void _internalParentView(ILegendListView listView)
        {
            _listView=listView;
        }

        public bool _canScroll()
        {
            // Only a scrollable legend can scroll. Width overflow of the content past the scroll
            // rectangle is checked first, then height overflow, each against _scrollThreshold.
            if(_scrollable())
            {
                IRectangle scrollRect=__scrollRect;
                ISize contentSize=_scrollContentSize;
                if(contentSize.width-scrollRect.width>=_scrollThreshold)
                {
                    return EmbeddedArrays.GetInt(1)!=0;
                }

                return ((contentSize.height-scrollRect.height>=_scrollThreshold)?0:1)==EmbeddedArrays.GetInt(0);
            }

            return EmbeddedArrays.GetInt(0)!=0;
        }

        public override IHitTestResult _hitTest(IPoint2 point,
        int zLevel,IPredicate<IHitTestResult> predicate)
        {
            // Only the matching z-level is tested. Inside the rectangle, a title hit is returned
            // first, otherwise a point element for the legend itself. When the predicate rejects
            // that element the result is null, with no fallback to the base test. Points outside
            // the rectangle go to the base class.
            if(_zLevel!=zLevel)
            {
                return null;
            }

            IRectangle rectangle=_getRectangle();
            if(rectangle!=null&&rectangle.contains(point))
            {
                IHitTestResult result=TitleView()._hitTest(point,zLevel,predicate);
                if(result!=null)
                {
                    return result;
                }

                result=new ChartPointElement(point,this,this,
                (GrapeCity.DataVisualization.Options.ElementType)EmbeddedArrays.GetInt(19),null);
                if(predicate!=null&&!predicate.predicate(result))
                {
                    return null;
                }

                return result;
            }

            return base._hitTest(point,zLevel,predicate);
        }

        /// <summary>
        /// Gets the style of the object
        /// </summary>
        protected override IStyle2 _getStyle()
        {
            // Built once and cached in Style. It starts with no fill and the default border, then
            // applies the config style, plot-area style, config legend style, plot-area legend
            // style and this legend's own style, in that order.
            if(Style==null)
            {
                Style=StyleBuilder._buildStyle(default(double?),null,default(double?),null,default(double?),null,default(bool?));
                StyleBuilder._applyFill(Style,ChartColor._none());
                StyleBuilder._applyStyle(Style,ChartDefaults._defaultBorderStyle());
                ChartStyleConverter._applyStyleOption(Style,_getPlotAreaView()._getDefinition()._getDvConfigOption().style);
                ChartStyleConverter._applyStyleOption(Style,_getPlotAreaView()._getDefinition()._plotAreaOption.style);
                ILegend2 configLegend=_getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
                if(configLegend!=null&&configLegend.style!=null)
                {
                    ChartStyleConverter._applyStyleOption(Style,configLegend.style);
                }

                ILegend2 plotAreaLegend=_getPlotAreaView()._getDefinition()._plotAreaOption.legend;
                if(plotAreaLegend!=null&&plotAreaLegend.style!=null)
                {
                    ChartStyleConverter._applyStyleOption(Style,plotAreaLegend.style);
                }

                ChartStyleConverter._applyStyleOption(Style,_option.style);
            }

            return Style;
        }

        public ILegendOptions _option
        {
            get
            {
                return _legendOption;
            }
            // Set only in the constructor.
            private set
            {
                _legendOption=value;
            }
        }

        /// <summary>
        /// Gets the legend list.
        /// </summary>
        /// <returns>The legend list view.</returns>
        public ILegendListView _legendListView()
        {
            return _listView;
        }

        /// <summary>
        /// Gets the parent view of plot area.
        /// </summary>
        /// <returns>The plot area view.</returns>
        public IChartPlot _getPlotAreaView()
        {
            return _owner;
        }

        /// <summary>
        /// Traverse all text views.
        /// </summary>
        /// <typeparam name="TContext">Visit context type.</typeparam>
        /// <param name="action">action.</param>
        /// <param name="context">context.</param>
        public virtual void _traverseLabelView<TContext>(Handler2<ITextLabelView,TContext> action,TContext context) where TContext:IHitItem
        {
            // Only the title is visited here; subclasses override this to include their own
            // labels.
            action(_titleView,context);
        }

        public GrapeCity.DataVisualization.Options.ElementType ElementKind
        {
            get
            {
                return (GrapeCity.DataVisualization.Options.ElementType)EmbeddedArrays.GetInt(19);
            }
        }

        public IChartElement3 parent
        {
            get
            {
                // Resolved from the owner on each read.
                return ChartDefaults._findViewModel(_owner);
            }
        }

        public System.Collections.Generic.List<IShape> shapes
        {
            get
            {
                // A new list holding the outline shape is built on each read.
                return new System.Collections.Generic.List<IShape>()
                {
                    _shape()
                };

            }
        }

        public override bool _isVisible()
        {
            // Visible only with positive bounds and a position other than None; after that, the
            // base check decides.
            IRectangle bounds=GetBounds();
            if(bounds.width>EmbeddedArrays.GetDouble(0)&&bounds.height>EmbeddedArrays.GetDouble(0)&&position!=GrapeCity.DataVisualization.Options.LegendPosition.None)
            {
                return base._isVisible();
            }

            return EmbeddedArrays.GetInt(0)!=0;
        }

        public void dispose()
        {
            // Releases only the scroll container and sets it to null, so repeated calls do nothing
            // further.
            if(_scrollContainer!=null)
            {
                _scrollContainer.dispose();
                _scrollContainer=null;
            }
        }

    }

}
