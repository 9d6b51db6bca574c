/*
 * Enumerations for horizontal alignment, legacy chart type and color palette.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition
{
	internal enum HAlign
	{
		Center,
		Left,
		Right
	}

    /// <summary>
    /// Explicit values fix each type's number whatever the declaration order.
    /// </summary>
    internal enum ChartType
    {
        Bar = 0,
        Line = 1,
        Area = 2,
        Scatter = 3,
        HighLowOpenClose = 4,
        Candlestick = 5
    }
    
    /// <summary>
    /// Members take implicit values 0 to 39 in order, with Aspect as the default and Custom as 39;
    /// inserting a named palette shifts every later value, Custom included.
    /// </summary>
    internal enum ChartPalette
    {
        Aspect,
        Blue,
        Blue2,
        BlueGreen,
        BlueWarm,
        Cerulan,
        Cocoa,
        Coral,
        Cyborg,
        Dark,
        Darkly,
        Flatly,
        Grayscale,
        Green,
        GreenYellow,
        HighContrast,
        Light,
        Marquee,
        Median,
        Midnight,
        Modern,
        Office,
        Office2010,
        Orange,
        OrangeRed,
        Organic,
        Paper,
        Red,
        RedOrange,
        RedViolet,
        Slate,
        Slipstream,
        Standard,
        Superhero,
        Violet,
        Violet2,
        Yellow,
        YellowOrange,
        Zen,
        Custom
    }
}
