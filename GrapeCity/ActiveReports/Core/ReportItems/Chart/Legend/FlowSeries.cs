/*
 * Represents one flow of a rankflow chart as a line series whose points are rank nodes, and owns
 * up to four text labels for it: a head rank, a title, and left and right rank labels. The
 * constructor looks up each label's TextOption among the plot's data label definitions by scope.
 * It renders that label's template once through a FlowTokenResolver bound to this series and wraps
 * the text in a label view; labels without an option stay null. Label and layout code read the
 * views and the rank value back through the public getters. Overrides supply the rankflow point,
 * segment and style behaviour of the base line series.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using ShowNulls = GrapeCity.DataVisualization.Options.ShowNulls;

    internal class FlowSeries<T0, T1>
        : LineSeriesElement<T0, T1, NodeView>, euo, ParallelSeriesView, ISeriesView,
        IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout,
        IHoverable, ISelectionView, IIdentifiableView, IConditionalFormattingTarget,
        IRuleActionSetter, IAnnotatable, IAnnotationTarget,
        IAnnotationHost, ISelectableView, RankflowFlowView
        where T0 : IRankflowPlotHost
        where T1 : IRankflowLabelSource, IDefinitionProvider<T0>
    {
        /// <summary>
        /// Rank given at construction; FlowTokenResolver reads it through _getRankValue when a
        /// template asks for the rank.
        /// </summary>
        private readonly int _rank_value;

        /// <summary>
        /// Formatter built from the plot's plugin collection and shared by every label template
        /// evaluated for this series.
        /// </summary>
        private readonly IValueFormatter _stringFormating;

        /// <summary>
        /// Each label view is null when no data label definition with the matching scope supplies a
        /// TextOption.
        /// </summary>
        private IMeasurable2 _flowHeadRankView;

        private IMeasurable2 _flowTitleView;

        private IMeasurable2 _flowLeftRankView;

        private IMeasurable2 _flowRightRankView;

        public FlowSeries(T1 _owner, DataSeries2 _definition, int _rank_value) : 
            base(_owner, _definition)
        {
            // Assigned before the labels are built, because template evaluation below can read the
            // rank back through _getRankValue.
            this._rank_value = _rank_value;

            // Must also exist before BuildLabelText runs, since each FlowTokenResolver is created
            // with this formatter.
            this._stringFormating
                = FormatBuilders._defaultBuildInstringFormatBuilders()
                ._stringFormating(null,
                    this._getPlotView()
                    ._getPlotDefinition()
                    ._pluginCollection);

            var _rank_label_option
                = this.FindLabelOption(ResourceStrings.LookupString("", 59014));

            if (_rank_label_option != null)
            {
                // The head and both side rank labels fall back to the definition's default rank
                // template; the title falls back to the default title template.
                this._flowHeadRankView = this.CreateHeadRankView(
                       this.BuildLabelText(_rank_label_option,
                            this._getDefinition()._getDefaultRankTempalte()),
                                _rank_label_option);
            }
            else
            {
                this._flowHeadRankView = null;
            }

            var _title_value_label_option
                 = this.FindLabelOption(ResourceStrings.LookupString("", 59532));

            if (_title_value_label_option != null)
            {
                // Label text is evaluated once here, so it reflects the rank and detail values as
                // they are at construction.
                this._flowTitleView = this.CreateTitleView(
                        this.BuildLabelText(_title_value_label_option,
                            this._getDefinition()._getDefaultTitleTempalte()),
                                _title_value_label_option);
            }
            else
            {
                this._flowTitleView = null;
            }

            var _left_rank_label_option
                = this.FindLabelOption(ResourceStrings.LookupString("", 58902));

            if (_left_rank_label_option != null)
            {
                this._flowLeftRankView = this.CreateLeftRankView(
                       this.BuildLabelText(_left_rank_label_option,
                            this._getDefinition()._getDefaultRankTempalte()),
                                _left_rank_label_option);
            }
            else
            {
                this._flowLeftRankView = null;
            }

            var _right_rank_label_option
                = this.FindLabelOption(ResourceStrings.LookupString("", 62917));

            if (_right_rank_label_option != null)
            {
                this._flowRightRankView = this.CreateRightRankView(
                       this.BuildLabelText(_right_rank_label_option,
                            this._getDefinition()._getDefaultRankTempalte()),
                                _right_rank_label_option);
            }
            else
            {
                this._flowRightRankView = null;
            }
        }

        private IMeasurable2 CreateHeadRankView(string template, TextOption format)
        {
            return new FlowHeadRankView(this, template, format);
        }

        private IMeasurable2 CreateTitleView(string template, TextOption format)
        {
            return new FlowTitleView(this, template, format);
        }

        private IMeasurable2 CreateLeftRankView(string template, TextOption format)
        {
            // Left and right rank labels use the same view type and differ only in the text and
            // TextOption passed in.
            return new FlowSideRankView(this, template, format);
        }

        private IMeasurable2 CreateRightRankView(string template, TextOption format)
        {
            return new FlowSideRankView(this, template, format);
        }

        /// <summary>
        /// Scans the owner's plot data label definitions in order and returns the first whose
        /// option scope equals _scope and is a TextOption. A matching scope whose option is not a
        /// TextOption is skipped; later matches are ignored, and null means no match.
        /// </summary>
        private TextOption FindLabelOption(string _scope)
        {
            foreach (var _data_label
                in this._owner._getPlotDefinition()._dataLabelDefinitions())
            {
                var _dl_option
                    = _data_label._getDataLabelOption();

                if (_dl_option.scope == _scope)
                {
                    var _value_format_option
                        = _dl_option as TextOption;

                    if (_value_format_option != null)
                    {
                        return (TextOption)_data_label._getDataLabelOption();
                    }
                }
            }

            return null;
        }

        /// <summary>
        /// Uses the option's template, or _default_template when the option or its template is
        /// null, and parses it. The tokens are evaluated with a FlowTokenResolver carrying the
        /// option's value format and the shared formatter, plus the plot's configured plugins and
        /// plugin collection.
        /// </summary>
        private string BuildLabelText(TextOption _format, string _default_template)
        {
            var _template 
                = (_format == null || _format.template == null)
                ? _default_template : _format.template;

            var _scanner = TemplateSyntaxEngine._defaultSyntaxEngine();
            var _tokens = _scanner.parse(_template);

            var _label_format = _format != null
                ? _format.format : null;

            var _contextEnv = new FlowTokenResolver(
                this, _label_format,
                this._stringFormating);

            var _plotView = this._getPlotView()._getPlotDefinition();

            return _scanner.evaluate(_tokens, _contextEnv,
                _plotView._plotConfigOption.plugins,
                _plotView._pluginCollection);
        }

        protected override IRunBuilder CreateSegment(List<NodeView> items, ItemFactory<NodeView, PointStyleOption> descriptorFactory)
        {
            // Runs of points are built by StyleComparer from this series, the points and the
            // segment factory.
            return new StyleComparer(this, items, descriptorFactory);
        }

        protected override ShowNulls GetShowNullsOption()
        {
            // Null and NaN handling both use the same option value, read from EmbeddedArrays at
            // index 0.
            return (ShowNulls)EmbeddedArrays.GetInt(0);
        }

        protected override ShowNulls GetShowNaNsOption()
        {
            return (ShowNulls)EmbeddedArrays.GetInt(0);
        }

        protected override NodeView CreatePointView(CategoryValue _item, DataPoint3 _filler)
        {
            // Each category value becomes a RankflowPlotPoint owned by this series.
            return new RankflowPlotPoint(this, _item, _filler);
        }

        protected override ItemFactory<NodeView, PointStyleOption> CreateSegmentFactory()
        {
            // Segment factory: each call wraps the builder, point list and point style in a
            // RankflowPointLayout.
            return (_builder, _points, _style)
                => new RankflowPointLayout(_builder, _points, _style);
        }

        /// <summary>
        /// If the base post-style changes the stroke, fill is set to the new stroke so both match.
        /// If the stroke is unchanged, fill is left as the base set it.
        /// </summary>
        protected override void ApplyPostStyle(IStyle2 _data)
        {
            var _org_color_valud = _data.stroke;

            base.ApplyPostStyle(_data);

            if (_org_color_valud != _data.stroke)
            {
                _data.fill = _data.stroke;
            }
        }

        /// <summary>
        /// The empty body replaces the base implementation, so no line styling is applied here for
        /// flows.
        /// </summary>
        protected override void ApplyLineStyle(IStyle2 _data, IRenderContext _chart, IMarkerStyle _bounds)
        {
            
        }

        public int _getRankValue()
        {
            return this._rank_value;
        }

        /// <summary>
        /// These getters return null for labels whose option was absent, so callers must check.
        /// </summary>
        public IMeasurable2 _getFlowHeadRankView()
        {
            return this._flowHeadRankView;
        }

        public IMeasurable2 _getFlowTitleView()
        {
            return this._flowTitleView;
        }

        public IMeasurable2 _getFlowLeftRankView()
        {
            return this._flowLeftRankView;
        }

        public IMeasurable2 _getFlowRightRankView()
        {
            return this._flowRightRankView;
        }

        public void _traverseNodeView<TContext>(Handler2<NodeView, TContext> _operator, TContext _context)
            where TContext : IHitItem
        {
            // Walks the series' point views with _operator and _context through TraverseHelpers;
            // the final flag comes from EmbeddedArrays.
            TraverseHelpers._traverseArrayWithTraverseContext<NodeView, NodeView, TContext>
                (_operator, this.GetPointViews(), _context, EmbeddedArrays.GetInt(0) != 0);
        }
    }
}
