/*
 * Merges several legends into one. Its labels are the members' labels concatenated in list order,
 * and its kind is the bitwise OR of the members' kinds. Adopter, options and definition come from
 * the first member. Init initializes every member, then appends the items of each itemized member,
 * so _items() stays empty until Init runs. _findRelatedPlotViews keeps the chart's plot views
 * whose definition belongs to any member.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendGroup : ILegendGroup, ILegend, IInterfaceQueryable, IItemizedLegendDataModel
    {
        /// <summary>
        /// Bit flags gathered from the members, starting at 0: member kinds 1 and 2 give 3.
        /// </summary>
        private int kind;

        public List<ILegend> _legends { get; private set; }
        public List<string> _labels { get; private set; }
        public List<ILegendItemData> __items { get; private set; }

        public LegendGroup(List<ILegend> legends)
        {
            _legends = legends;
            __items = new List<ILegendItemData>();
            _labels = ArrayExtensions.reduce(_legends, (labels, item) => ArrayExtensions.concat(labels, item._labels), ArrayExtensions.asArray(new List<string>()));

            kind = 0;

            foreach (ILegend legend in legends)
            {
                _applyKind(legend.Kind());
            }
        }

        public ILegendAdopter _getLegendAdopter()
        {
            // An empty group yields null here, whereas _getDefinition indexes the list directly.
            if (_legends.Count <= 0)
            {
                return null;
            }

            return _legends[0]._getLegendAdopter();
        }

        public LegendVisualType _visualType()
        {
            return _getDefinition()._getVisualType();
        }

        public void _applyKind(int kind)
        {
            this.kind |= kind;
        }

        public int Kind()
        {
            return kind;
        }

        public bool _getAvailable()
        {
            return true;
        }

        public ILegendOptions _getLegendOption()
        {
            if (_legends.Count <= 0)
            {
                return null;
            }

            return _legends[0]._getDefinition()._getLegendOption();
        }

        /// <summary>
        /// There is no empty check, so an empty group throws ArgumentOutOfRangeException here, and
        /// _visualType inherits that behavior.
        /// </summary>
        public ILegendItem _getDefinition()
        {
            return _legends[0]._getDefinition();
        }

        public List<ILegendItemData> _items()
        {
            return __items;
        }

        public List<IPlotView> _findRelatedPlotViews(IChartPlot view)
        {
            var defs = new List<IPlotDefinition>();
            foreach (var legend in _legends)
            {
                // A definition host adds one plot definition, and an overlay legend adds one per
                // overlaid definition.
                if (legend is ILegendDefinitionHost)
                {
                    var host = legend as ILegendDefinitionHost;
                    ArrayExtensions.Append(defs, new IPlotDefinition[] { host._getDefinition()._getPlotDefinition() });
                }
                else if (legend is IOverlayLegendDefinitions)
                {
                    var plotDefs = ((IOverlayLegendDefinitions)legend)._definitions;
                    var mapped = ArrayExtensions.Map(plotDefs, def => def._getPlotDefinition());
                    ArrayExtensions.Append(defs, ArrayExtensions.toArray(mapped));
                }
            }

            // The result keeps the view's plot order. A plot is kept when indexOf finds its
            // definition among the collected ones.
            return ArrayExtensions.filter(view._getPlotViews(), plot => ArrayExtensions.indexOf(defs, plot._getPlotDefinition()) >= 0);
        }

        public void _refresh(IChartPlot view)
        {
            for (var index = 0; index < _legends.Count; index += 1)
            {
                var def = _legends[index];
                def._refresh(view);
            }
        }

        /// <summary>
        /// Every member is initialized before any member's items are collected.
        /// </summary>
        public void Init(IChartPlot view)
        {
            foreach (var legend in _legends)
            {
                legend.Init(view);
            }

            var holder = this;
            foreach (var legend in _legends)
            {
                if (legend is IItemizedLegendDataModel)
                {
                    var dataset = legend as IItemizedLegendDataModel;
                    // Items are appended rather than replaced, so calling Init twice lists each
                    // member's items twice.
                    ArrayExtensions.Append(holder._items(), ArrayExtensions.toArray(dataset._items()));
                }
            }
        }

        public IInterfaceQueryable queryInterface(string tag)
        {
            if (tag == "LegendArea")
            {
                return this;
            }

            return null;
        }
    }
}
