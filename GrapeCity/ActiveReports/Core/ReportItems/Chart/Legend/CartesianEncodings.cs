/*
 * Holds the finished encodings of a Cartesian chart: the category, the details and the value
 * encodings, plus the color, shape, size, background color, lightness, text, tooltip, extend and
 * filter definitions passed to the base class. The value encodings returned by
 * _getValueEncodingDefinitions are chosen once in the constructor and cached as an array. Detail
 * lookups pick the mirror detail, or the cluster or stack detail, by their group.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CartesianEncodings : ChartEncodingsBase<ILegendDefinition2, ILegendDefinition2, ILegendDefinition2, ILegendDefinition2, ILegendDefinition2>,
        IEncodingsDefinition, IEncodingCollection
    {
        private readonly List<IGroupedFieldDefinition> _detailEncodingDefinitions;

        public CartesianEncodings(IPlotDefinition plotDefinition, PlotContext? cartesianCategoryEncodingDefinition, List<IGroupedFieldDefinition> detailEncodingDefinitions,
            List<IFilterableEncoding> cartesianValueEncodingDefinitions,
            ILegendDefinition2 colorEncodingDefinition, ILegendDefinition2 shapeEncodingDefinition, ILegendDefinition2 sizeEncodingDefinition,
            ILegendDefinition2 backgroundColorEncodingDefinition,
            ILegendDefinition2 lightnessEncodingDefinition,
            List<IAliasedFieldDefinition> textEncodingDefinitions, List<IAliasedFieldDefinition> tooltipEncodingDefinitions, List<IAliasedFieldDefinition> extendEncodingDefinitions,
            IFilterDefinition? filterEncodingDefinition) :
            base(plotDefinition, colorEncodingDefinition, shapeEncodingDefinition, sizeEncodingDefinition, backgroundColorEncodingDefinition, lightnessEncodingDefinition,
                textEncodingDefinitions, tooltipEncodingDefinitions, extendEncodingDefinitions, filterEncodingDefinition)
        {
            _cartesianCategoryEncodingDefinition = cartesianCategoryEncodingDefinition;
            _cartesianValueEncodingDefinitions = cartesianValueEncodingDefinitions;
            _detailEncodingDefinitions = detailEncodingDefinitions;
            // BuildValueEncodings reads the two properties set just above, so it must run after
            // them.
            _valueEncodingDefinitionsCached = ArrayExtensions.toArray(BuildValueEncodings());
        }

        /// <summary>
        /// With a category, every value encoding is kept as given. Without one, X-field encodings
        /// take priority. For example, one IXFieldEncoding among three yields a list of just that
        /// one, and no IXFieldEncoding yields the other two. No value encodings give an empty list.
        /// </summary>
        protected List<IFilterableEncoding> BuildValueEncodings()
        {
            if (_cartesianValueEncodingDefinitions.Count > 0)
            {
                if (_cartesianCategoryEncodingDefinition != null)
                {
                    return _cartesianValueEncodingDefinitions;
                }

                List<IFilterableEncoding> definitions = new List<IFilterableEncoding>();
                List<IFilterableEncoding> otherDefinitions = new List<IFilterableEncoding>();

                foreach (var definition in _cartesianValueEncodingDefinitions)
                {
                    if (definition is IXFieldEncoding)
                    {
                        ArrayExtensions.Append(definitions, definition);
                    }
                    else
                    {
                        ArrayExtensions.Append(otherDefinitions, definition);
                    }
                }
                if (definitions.Count > 0)
                {
                    return definitions;
                }
                return otherDefinitions;
            }
            return new List<IFilterableEncoding>();
        }

        private PlotContext? _categoryEncodingDefinition;
        public PlotContext? _cartesianCategoryEncodingDefinition
        {
            get => _categoryEncodingDefinition;
            private set => _categoryEncodingDefinition = value;
        }


        private List<IFilterableEncoding>? _valueEncodingDefinitions;
        public List<IFilterableEncoding> _cartesianValueEncodingDefinitions
        {
            get => _valueEncodingDefinitions!;
            private set => _valueEncodingDefinitions = value;
        }


        public PlotContext? _getCartesianCategoryEncodingDefinition() => _cartesianCategoryEncodingDefinition;

        /// <summary>
        /// A mirror detail is returned only when the data source is mirrorable and reports that it
        /// supports mirroring. In every other case the result is null, even if a detail is in the
        /// Mirror group.
        /// </summary>
        public IGroupedFieldDefinition? _getMirrorDetailEncodingDefinition()
        {
            if (dataSource is IMirrorablePlotDefinition mirrorable)
            {
                if (mirrorable._supportMirror())
                {
                    return HashHelper._find(_detailEncodingDefinitions, e => e._group == Group.Mirror);
                }
            }
            return null;
        }

        /// <summary>
        /// Matches a detail in either the Cluster or the Stack group, with no check on the data
        /// source.
        /// </summary>
        public IGroupedFieldDefinition? _getClusterOrStackDetailEncodingDefinition()
        {
            return HashHelper._find(_detailEncodingDefinitions, e => e._group == Group.Cluster || e._group == Group.Stack);
        }


        private IFilterableEncoding[]? _valueEncodingDefinitionsCached;

        public IFilterableEncoding[] _getValueEncodingDefinitions() => _valueEncodingDefinitionsCached!;
    }
}
