using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Security.Permissions;
using GrapeCity.Enterprise.Data.Expressions;
using Expr = GrapeCity.ActiveReports.PageReportModel.Expr;
using ExpressionInfo = GrapeCity.Enterprise.Data.Expressions.ExpressionInfo;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Represents a collection of <see cref="DataValue" />.
    /// </summary>
    [System.Serializable]
    public sealed class DataValueCollection : Collection<DataValue>
    {
        /// <summary>
        /// Adds the elements of the specified collection to the end of the <see cref="DataValueCollection"/>.
        /// </summary>
        /// <param name="collection">The collection whose elements should be added to the end
        /// of the <see cref="DataValueCollection"/>.</param>
        public void AddRange(IEnumerable<DataValue> collection)
        {
            // A null collection is ignored instead of throwing.
            if (collection == null)
                return;
            foreach (var dataValue in collection)
            {
                // Values are added one at a time through the base Collection's Add.
                Add(dataValue);
            }
        }
    }


    /// <summary>
    /// Represents a data value associated with a data point of a data series.
    /// </summary>
    [System.Serializable]
    public sealed class DataValue
    {
        /// <summary>
        /// The value that corresponds to the position of a data point.
        /// </summary>
        public ExpressionInfo Value { get; set; } = ExpressionInfo.EmptyString;

        /// <summary>
        /// The label for displaying the value.
        /// </summary>
        public ExpressionInfo Caption { get; set; } = ExpressionInfo.EmptyString;
    }
}
