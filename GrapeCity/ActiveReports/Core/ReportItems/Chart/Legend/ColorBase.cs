/*
 * Base for colors that keep an opacity and leave CSS text output to subclasses.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  internal abstract class ColorBase : IColorBase {
    private System.Double alphaValue;
    public abstract System.String _toCss();
    public System.Double _alpha {
      get {
        return alphaValue;
      }
      set {
        this.alphaValue = value;
      }
    }
    /// <summary>
    /// Only the constructor bounds opacity to 0..1 through _clamp; the _alpha setter stores any
    /// value as given.
    /// </summary>
    public ColorBase(System.Double a = 1) {
      this._alpha = (System.Double)HashHelper._clamp(a, 0, 1);
    }
  }
}
