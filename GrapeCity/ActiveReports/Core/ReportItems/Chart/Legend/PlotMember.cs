/*
 * Represents one node of a plot's series or category member tree, tying a tablix data member to
 * its chart definition builder. It exposes grouping values, the label and data-element settings,
 * evaluating values from that member's data scope. Children are built once, in the constructor, by
 * a caller-supplied provider.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.Rendering.Data;
using GrapeCity.Enterprise.Data.Expressions;
using DataElementOutput = GrapeCity.ActiveReports.Extensibility.Rendering.Components.DataElementOutput;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal sealed class PlotMember
    {
        private PlotComponent _plot;
        private ChartDefinitionBuilder _definition;
        private TablixDataMember _dataMember;
        private IItemCollection<PlotMember> _children;
        private PlotMember _parent;

        public PlotMember(PlotComponent plot, ChartDefinitionBuilder definition, TablixDataMember dataMember, PlotMember parent,
            Func<PlotMember, IEnumerable<PlotMember>> childrenProvider)
        {
            _definition = definition;
            _dataMember = dataMember;
            // Parent, definition, data member and plot are all assigned before childrenProvider
            // runs, so the provider can read them from this node while building its children.
            Parent = parent;
            _plot = plot;
            Children = childrenProvider(this).ToItemCollection();
        }

        public PlotComponent Plot
        {
            get { return _plot; }
            private set { _plot = value; }
        }

        public ChartDefinitionBuilder Definition
        {
            get { return _definition; }
            private set { _definition = value; }
        }

        public TablixDataMember DataMember
        {
            get { return _dataMember; }
            private set { _dataMember = value; }
        }

        public IItemCollection<PlotMember> Children
        {
            get { return _children; }
            private set { _children = value; }
        }

        /// <summary>
        /// Gets the group display string.
        /// </summary>
        /// <returns>returns the group display string.</returns>
        public object LabelValue => ((DataScopeBase)DataMember).Evaluate(this.Definition.Label);

        /// <summary>
        /// Gets a expression if the group has only one group expression
        /// </summary>
        public ExpressionInfo LabelField => this.Definition.Label;

        /// <summary>
        /// Recomputed on every access by evaluating each group expression in this member's data
        /// scope, which must be a DataScopeBase or the cast throws; null when the definition has no
        /// grouping or no expressions.
        /// </summary>
        public object[] GroupingValues
        {
            get
            {
                return this.Definition.Grouping
                    ?.GroupExpressions
                    ?.Select(e => ((DataScopeBase)DataMember).Evaluate(e))
                    .ToArray();
            }
        }

        public PlotMember Parent
        {
            get { return _parent; }
            private set { _parent = value; }
        }
        public string DataCollectionName { get { return this.Definition.DataCollectionName; } }
        /// <summary>
        /// Converts the definition's data element output setting to the rendering components' enum
        /// on each call.
        /// </summary>
        public DataElementOutput DataElementOutput { get { return ChartUtility.ConvertDataElementOutput(this.Definition.DataElementOutput); } }
        public string DataElementName { get { return this.Definition.DataElementName; } }
        public bool IsStatic { get { return this.Definition.IsStatic; } }
    }
}
