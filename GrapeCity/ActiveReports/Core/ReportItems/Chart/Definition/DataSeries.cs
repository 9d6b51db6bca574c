using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Security.Permissions;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;
using Action = GrapeCity.ActiveReports.PageReportModel.Action;
using Border = GrapeCity.ActiveReports.PageReportModel.Border;
using DataElementOutput = GrapeCity.ActiveReports.PageReportModel.DataElementOutput;
using Fill = GrapeCity.ActiveReports.PageReportModel.Fill;
using ReportComponent = GrapeCity.ActiveReports.PageReportModel.ReportComponent;
using Style = GrapeCity.ActiveReports.PageReportModel.Style;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// A collection of <see cref="DataSeries"/> objects.
    /// </summary>
    [System.Serializable]
    public sealed class DataSeriesCollection : Collection<DataSeries>
    {
        /// <summary>
        /// Adds the elements of the specified collection to the end of the <see cref="DataSeriesCollection"/>.
        /// </summary>
        /// <param name="collection">The collection whose elements should be added to the end
        /// of the <see cref="DataSeriesCollection"/>.</param>
        public void AddRange(IEnumerable<DataSeries> collection)
        {
            // A null collection is ignored instead of throwing, so adding nothing is allowed.
            if (collection == null)
                return;
            foreach ( var dataSeries in collection )
            {
                // Add is called per item so any insert logic of the base Collection runs for each
                // series.
                Add(dataSeries);
            }
        }
    }

    /// <summary>
    /// Defines a data series for a plot.
    /// </summary>
    public class DataSeries
    {
        /// <summary>
        /// Element name written for each data point unless set otherwise.
        /// </summary>
        private string _dataElementName = "DataPoint";
        private string _name = "";

        /// <summary>
        /// The values of the data series.
        /// </summary>
        public DataValueCollection Values { get; } = new DataValueCollection();

        /// <summary>
        /// Determines the labels associated with the data series.
        /// </summary>
        public DataLabel Label { get; set; } = new DataLabel();

        /// <summary>
        /// Gets or sets a ToolTip to display on a data point.
        /// </summary>
        public DataToolTip ToolTip { get; set; } = new DataToolTip();

        /// <summary>
        /// Defines the markers associated with the data series.
        /// </summary>
        public Marker Marker { get; set; } = new Marker();

        /// <summary>
        /// The style of the data series (i.e. the bars or pies).
        /// </summary>
        public Style Style { get; set; } = new Style();

        /// <summary>
        /// The action of the data series.
        /// </summary>
        public Action Action { get; set; } = new Action();

        /// <summary>
        /// The opacity of the data series.
        /// </summary>
        public double Opacity { get; set; } = 1.0;

        /// <summary>
        /// Initializes a new instance of the <see cref="DataSeries"/> class.
        /// </summary>
        public DataSeries()
        {
            // The series border defaults to none at 1pt, so bars or pies have no outline until a
            // style is set.
            Style.Border = new Border{ Style = "None", Width = "1pt" };
            // The fill is copied from the default style so a new series starts with an explicit
            // background color.
            Style.BackgroundColor = Style.DefaultStyle.BackgroundColor; //default value for DataSeries fill color
        }

        /// <summary>
        /// The name of an individual data element that is passed to the chart's <see cref="DataElementOutput"/> property.
        /// </summary>
        public string Name
        {
            get => _name;
            set
            {
                // Null is stored as an empty string, so Name never returns null.
                if (value == null)
                    value = string.Empty;
                _name = value;
            }
        }


        /// <summary>
        /// An XML-compliant element name for each data element that is passed in the <see cref="Values"/> property.
        /// </summary>
        /// <remarks>
        ///  Default value: DataPoint.
        ///  The string must be XML-compliant and follow the rules in 
        ///  <see href="https://msdn.microsoft.com/en-us/library/ms256152.aspx#XmlMapping">https://msdn.microsoft.com/en-us/library/ms256152.aspx#XmlMapping</see>.
        ///  </remarks>
        public string DataElementName
        {
            get => _dataElementName;
            set
            {
                // As with Name, null becomes an empty string, so this never returns null.
                if (value == null)
                    value = string.Empty;
                _dataElementName = value;
            }
        }

        /// <summary>
        /// See <see cref="GrapeCity.ActiveReports.PageReportModel.DataElementOutput"/>.
        /// Applies to elements located under Row.
        /// Ignored for row and column headers.
        /// Cell owned by row orientation plot could not have a different DataElementOutput than parent row.
        /// </summary>
        public DataElementOutput DataElementOutput { get; set; }
    }
}
