/*
 * Reads identity values from the chart calculation context by name and turns them into plain .NET
 * values for rule matching. GetValue queries the context. Convert unwraps a DateTimeWrapper to its
 * local DateTime and a DbValue to its inner value, repeating the conversion on that inner value.
 * The indexer, named Properties, passes a name to DynamicDispatch.Invoke with this object as the
 * target.
 */
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.Expressions.Primitives;
using GrapeCity.ActiveReports.Expressions;
using GrapeCity.Enterprise.Data.Expressions.Runtime;
using GrapeCity.DataVisualization.ModelBinding;
using System;
using GrapeCity.DataVisualization.Duplex;
using GrapeCity.DataVisualization.Vision;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Arguments;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal sealed class ValueResolver
    {
        private ModuleCalculationContext _context;
        internal ValueResolver(ModuleCalculationContext context)
        {
            _context = context;
        }

        public const string CurrentDetail = "current.detail";
        public const string CurrentValue = "current.value";
        public const string CurrentDataValue = "current.data.value";
        public const string CurrentDataHigh = "current.data.high";
        public const string CurrentDataLow = "current.data.low";
        public const string CurrentDataOpen = "current.data.open";
        public const string CurrentDataClose = "current.data.close";
        public const string CurrentDataUpper = "current.data.upper";
        public const string CurrentDataLower = "current.data.lower";
        public const string CurrentCategory = "current.dimension";
        public const string CurrentValueDefinition = "current.parent.valueDefinition";
        
        private const string CurrentValueDefinitionAlt = "current.valueDefinition";
        public const string CurrentItems = "current.item.";

        public object GetValue(string name)
        {
            // The parent value definition is looked up under its full name first, then under
            // "current.valueDefinition" if that returns null.
            if (name == CurrentValueDefinition)
                return Convert(this._context.getIdentityValue(CurrentValueDefinition) 
                ?? this._context.getIdentityValue(CurrentValueDefinitionAlt));

            return Convert(this._context.getIdentityValue(name));
        }

        /// <summary>
        /// IndexerName gives this indexer the member name "Properties" instead of the default
        /// "Item".
        /// </summary>
        [System.Runtime.CompilerServices.IndexerName("Properties")]
        public object this[string name]
        {
            get { return DynamicDispatch.Invoke(name, this, null); }
        }

        public object Convert(object value)
        {
            // Primitive and string values come back as the same type. A DbValue is unwrapped and
            // converted again, so a DbValue holding a DateTimeWrapper ends up as a local DateTime.
            // Any other type is returned unchanged.
            if (value == null)
                return null;
            else if (value is int)
                return (int)value;
            else if (value is double)
                return (double)value;
            else if (value is float)
                return (float)value;
            else if (value is bool)
                return (bool)value;
            else if (value is string)
                return (string)value;
            else if (value is DateTimeWrapper)
                return ((DateTimeWrapper)value).getLocalDateTime();
            else if (value is System.DateTime)
                return (System.DateTime)value;
            else if (value is DbValue)
                return Convert(((DbValue)value).Value);
            
            return value;
        }
    }
}
