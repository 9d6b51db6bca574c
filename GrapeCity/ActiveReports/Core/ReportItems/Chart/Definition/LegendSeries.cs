using System;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Security.Permissions;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.PageReportModel.Validation;
using GrapeCity.Enterprise.Data.Expressions;
using Action = GrapeCity.ActiveReports.PageReportModel.Action;
using Expr = GrapeCity.ActiveReports.PageReportModel.Expr;
using ExpressionInfo = GrapeCity.Enterprise.Data.Expressions.ExpressionInfo;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// The legend series is a base class for Legends.
    /// </summary>
    [Serializable]
    public abstract class LegendSeries
    {
        /// <summary>
        /// Both limits start at 1, that is the whole chart area, so a legend is not limited until
        /// these are set lower.
        /// </summary>
        private double? _maxWidth = 1;
        private double? _maxheight = 1;

        /// <summary>
        /// The target hyperlink of the legend.
        /// </summary>
        public Action Action { get; set; } = new Action();
        /// <summary>
        /// Field which is bound to the legend
        /// </summary>
        public ExpressionInfo Field { get; set; } = ExpressionInfo.EmptyString;
        /// <summary>
        /// The Orientation of the legend
        /// </summary>
        public Orientation Orientation { get; set; } = Orientation.Vertical;
        /// <summary>
        /// The Position of the legend.
        /// </summary>
        public Position Position { get; set; } = Position.Right;
        /// <summary>
        /// Defines the style of the legend.
        /// </summary>
        public Style Style { get; set; } = new Style();
        /// <summary>
        /// Defines the label style of the legend.
        /// </summary>
        public Style TextStyle { get; set; } = new Style();
        /// <summary>
        /// The title of the legend.
        /// </summary>
        public ExpressionInfo Title { get; set; } = ExpressionInfo.EmptyString;
        /// <summary>
        /// Defines the title style of the legend.
        /// </summary>
        public Style TitleStyle { get; set; } = new Style();

        /// <summary>
        /// Initializes a new instance of the <see cref="LegendSeries"/> class.
        /// </summary>
        public LegendSeries()
        {
            // The box, item text and title all start at the default chart font size, and only the
            // box gets the default padding.
            Style.FontSize = ChartDefaults2.DefaultFontSize;
            TextStyle.FontSize = ChartDefaults2.DefaultFontSize;
            TitleStyle.FontSize = ChartDefaults2.DefaultFontSize;
            ChartStyleHelper.SetPaddings(Style, ChartDefaults2.DefaultPadding);
        }

        /// <summary>
        /// Gets the LegendType for the LegendSeries
        /// </summary>
        public virtual LegendType LegendType { get; }

        /// <summary>
        /// Gets or sets a value that indicates whether to hide the legend.
        /// </summary>
        public bool Hidden { get; set; }

        /// <summary>
        /// Gets or sets the maxWidth of legend relative to the chart area.
        /// The valid range is from 0.0 to 1.0 scale factor.
        /// </summary>
        public double? MaxWidth
        {
            get => _maxWidth; set
            {
                if (value.HasValue)
                {
                    // Out-of-range values are rejected before storing; unlike header height, the
                    // value is kept unrounded.
                    ValidationUtils.ValidateDouble(value.Value, 0, 1);
                    _maxWidth = value;
                }
                else
                {
                    _maxWidth = value;

                }
            }
        }
        /// <summary>
        /// Gets or sets the maxHeight of legend relative to the chart area.
        /// The valid range is from 0.0 to 1.0 scale factor.
        /// </summary>
        public double? MaxHeight
        {
            get => _maxheight; set
            {
                if (value.HasValue)
                {
                    // Validated like MaxWidth: within 0 to 1, stored as given.
                    ValidationUtils.ValidateDouble(value.Value, 0, 1);
                    _maxheight = value;
                }
                else
                {
                    _maxheight = value;

                }
            }
        }

        /// <summary>
        /// Gets or sets the <see cref="LegendMode"/> flag for the Legend
        /// </summary>
        public LegendMode Mode { get; set; }

        /// <summary>
        /// A legend counts as empty only when it has no field, is not in series-groups mode, and
        /// has no hyperlink, bookmark, parameters, slice or drillthrough report in its action.
        /// </summary>
        internal virtual bool IsEmpty()
        {
            return Field.IsNullOrEmpty()
                   && Mode != LegendMode.SeriesGroups && Action.Hyperlink.IsNullOrEmpty() && Action.BookmarkLink.IsNullOrEmpty() && Action.ApplyParameters == null && Action.Slice == null && Action.Drillthrough.ReportName.IsNullOrEmpty();
        }
    }

    /// <summary>
    /// ColorLegendSeries is a LegendSeries for Color LegendType.
    /// </summary>
    [Serializable]
    public class ColorLegendSeries : LegendSeries
    {
        /// <summary>
        /// Returns LegendType.Color
        /// </summary>
        public override LegendType LegendType => LegendType.Color;

        internal override bool IsEmpty()
        {
            // A color legend in data-values mode is never empty, even with no field or action.
            return Mode != LegendMode.DataValues && base.IsEmpty();
        }
    }

    /// <summary>
    /// ShapeLegendSeries is a LegendSeries for Shape LegendType.
    /// </summary>
    [Serializable]
    public class ShapeLegendSeries : LegendSeries
    {
        /// <summary>
        /// Returns LegendType.Shape
        /// </summary>
        public override LegendType LegendType => LegendType.Shape;

        /// <summary>
        /// Legend colors for shape plots
        /// </summary>
        public ExpressionInfo IconColor { get; set; } = ExpressionInfo.FromString(Color.Black.Name);
    }

    /// <summary>
    /// SizeLegendSeries is a LegendSeries for Size LegendType.
    /// </summary>
    [Serializable]
    public class SizeLegendSeries : LegendSeries
    {
        /// <summary>
        /// Returns LegendType.Size
        /// </summary>
        public override LegendType LegendType => LegendType.Size;

        /// <summary>
        /// A collection of LegendRangeOption for the size range in bubble chart legend
        /// </summary>
        public Collection<LegendRangeOption> RangeOptions { get; } = new Collection<LegendRangeOption>();

        /// <summary>
        /// Legend colors for shape plots
        /// </summary>
        public ExpressionInfo IconColor { get; set; } = ExpressionInfo.FromString(Color.Black.Name);
    }

    /// <summary>
    /// A LegendRangeOption contains the range end value for bubble chart size group counting
    /// </summary>
    public class LegendRangeOption
    {
        /// <summary>
        /// A "To" value of the size range
        /// </summary>
        public double To { get; set; }

        /// <summary>
        /// A title of the legend range option in Size legend.
        /// If null, all range titles will be arranged automatically.
        /// </summary>
        public string Title { get; set; }
    }
}
