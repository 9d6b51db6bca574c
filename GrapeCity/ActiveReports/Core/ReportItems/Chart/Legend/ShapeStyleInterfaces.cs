/*
 * Declares paired get and set methods for stroke and fill, symbol shape, adorner and font styling
 * of chart options. IShapeStyle extends IStrokeStyle, and IAdornedShape extends IShapeStyle. An
 * adorned shape implementer must therefore supply every stroke, symbol and adorner accessor.
 * IFontStyle stands apart and inherits only IChartOption. The accessors are plain methods rather
 * than properties, so each value is read and written through a separate call.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{

    /// <summary>Implements accessors of a symbol shape style.</summary>
    /// <exclude/>
    internal interface IShapeStyle : IStrokeStyle, IChartOption
    {
        /// <summary>
        /// Each getter pairs with the setter after it. Nullable returns, such as the symbol size,
        /// let an implementer report an unset value as distinct from zero.
        /// </summary>
        StyleOption _getBackgroundStyle();
        void _setBackgroundStyle(StyleOption value);
        StyleOption _getSymbolStyle();
        void _setSymbolStyle(StyleOption value);
        string _getSymbolShape();
        void _setSymbolShape(string value);
        System.Nullable<double> _getSymbolSize();
        void _setSymbolSize(System.Nullable<double> value);
        IBorderRadius _getBorderRadius();
        void _setBorderRadius(IBorderRadius value);
        QuadrangleStyleOption _getQuadrangleStyle();
        void _setQuadrangleStyle(QuadrangleStyleOption value);
        StyleOption _getLineStyle();
        void _setLineStyle(StyleOption value);
    }

    /// <summary>Implements accessors of a symbol shape style with adorners.</summary>
    /// <exclude/>
    internal interface IAdornedShape : IShapeStyle, IStrokeStyle, IChartOption
    {
        /// <summary>
        /// Adorners are a plain bool, unlike the nullable values elsewhere, so this accessor has no
        /// unset state.
        /// </summary>
        bool _getAdorners();
        void _setAdorners(bool value);
    }

    /// <summary>Implements accessors of fill and stroke style.</summary>
    /// <exclude/>
    internal interface IStrokeStyle : IChartOption
    {
        /// <summary>
        /// The opacity and width accessors use nullable doubles, so null stays distinct from an
        /// explicit zero.
        /// </summary>
        System.Nullable<double> _getFillOpacity();
        void _setFillOpacity(System.Nullable<double> value);
        System.Nullable<double> _getStrokeOpacity();
        void _setStrokeOpacity(System.Nullable<double> value);
        IColorOption _getStroke();
        void _setStroke(IColorOption value);
        System.Nullable<double> _getStrokeWidth();
        void _setStrokeWidth(System.Nullable<double> value);
        string _getStrokeDasharray();
        void _setStrokeDasharray(string value);
        IColorOption _getFill();
        void _setFill(IColorOption value);
    }

    /// <summary>Implements accessors of font style.</summary>
    /// <exclude/>
    internal interface IFontStyle : IChartOption
    {
        /// <summary>
        /// Color, font size, family and weight travel as strings, while font style, overflow,
        /// writing mode and alignment use nullable library enums.
        /// </summary>
        string _getColor();
        void _setColor(string value);
        System.Nullable<double> _getOpacity();
        void _setOpacity(System.Nullable<double> value);
        string _getFontSize();
        void _setFontSize(string value);
        string _getFontFamily();
        void _setFontFamily(string value);
        string _getFontWeight();
        void _setFontWeight(string value);
        System.Nullable<GrapeCity.DataVisualization.Chart.FontStyle> _getFontStyle();
        void _setFontStyle(System.Nullable<GrapeCity.DataVisualization.Chart.FontStyle> value);
        TextDecorationOptions _getTextDecoration();
        void _setTextDecoration(TextDecorationOptions value);
        System.Nullable<GrapeCity.DataVisualization.Options.TextOverflow> _getOverflow();
        void _setOverflow(System.Nullable<GrapeCity.DataVisualization.Options.TextOverflow> value);
        System.Nullable<GrapeCity.DataVisualization.Chart.TextWritingMode> _getWritingMode();
        void _setWritingMode(System.Nullable<GrapeCity.DataVisualization.Chart.TextWritingMode> value);
        System.Nullable<GrapeCity.DataVisualization.Options.HAlign> _getAlignment();
        void _setAlignment(System.Nullable<GrapeCity.DataVisualization.Options.HAlign> value);
    }
}
