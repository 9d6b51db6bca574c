/*
 * Holds an HSL color with opacity and renders it as CSS text. The constructor bounds each channel
 * once, with saturation and lightness kept as 0..1 fractions, and _toCss turns them back into
 * whole percentages.
 */
using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  internal class HslaColor : ColorBase, IHslColor, IColorBase {
    private Double hueValue;
    private Double saturationValue;
    private Double lightnessValue;
    public Double Hue {
      get {
        return hueValue;
      }
      private set {
        this.hueValue = value;
      }
    }
    public Double _saturation {
      get {
        return saturationValue;
      }
      private set {
        this.saturationValue = value;
      }
    }
    public Double _lightness {
      get {
        return lightnessValue;
      }
      private set {
        this.lightnessValue = value;
      }
    }
    public HslaColor(Double a, Double b, Double c, Double d = 1) : base(d) {
      // C# remainder keeps the sign, so 400 becomes 40 but -30 stays -30 before the 0..360 clamp.
      a %= 360;
      this.Hue = (Double)HashHelper._clamp(a, 0, 360);
      this._saturation = (Double)HashHelper._clamp(b, 0, 1);
      this._lightness = (Double)HashHelper._clamp(c, 0, 1);
    }
    public override System.String _toCss() {
      Double a = MathHelper.round(this._alpha * 100);
      // With opacity 1, a is 100 and the alpha term is dropped; with 0.5, a is 50 and the hsla
      // form ends in 0.5.
      if(a > 99) {
        return HashHelper._format("hsl({0}, {1}%, {2}%)", new object[] { this.Hue, MathHelper.round(this._saturation * 100), MathHelper.round(this._lightness * 100) });
      }
      return HashHelper._format("hsla({0}, {1}%, {2}%, {3})", new object[] { this.Hue, MathHelper.round(this._saturation * 100), MathHelper.round(this._lightness * 100), a / 100 });
    }
  }
}
