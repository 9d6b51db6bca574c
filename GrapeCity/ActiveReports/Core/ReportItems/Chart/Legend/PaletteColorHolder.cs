/*
 * Holds the palette color drawn from an overlay item view. Until _applyPaletteColor runs,
 * _baseColor falls back to the chart's default style color.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  internal class PaletteColorHolder {
    private readonly IOverlayItemView overlayView;
    private IColor paletteColor;
    public PaletteColorHolder(IOverlayItemView view) {
      overlayView = view;
    }
    public IColor _baseColor {
      get {
        if (paletteColor == null) {
          return ChartColor._defaultStyleColor();
        }
        return paletteColor;
      }
    }
    public void _applyPaletteColor() {
      // Each call draws a new color from the view, which replaces the one kept before.
      paletteColor = overlayView._getColor();
    }
  }
}
