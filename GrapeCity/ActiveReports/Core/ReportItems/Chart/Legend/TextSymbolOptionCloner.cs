/*
 * Clones shape options. An option implementing ICloneable<IShapeOption> clones itself. Any other
 * option is rebuilt as a ShapeOption carrying its strict-mode flag, base option, shape, width,
 * height and a style copied by StyleOptionCloner.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TextSymbolOptionCloner : ICloner<IShapeOption>
    {
        public static readonly TextSymbolOptionCloner _textPlotTextSymbolOptionCloneMarker = new TextSymbolOptionCloner();
        public IShapeOption _cloneOf(IShapeOption a)
        {
            if (a is ICloneable<IShapeOption>)
            {
                return ((ICloneable<IShapeOption>)a).clone();
            }
            bool? strictMode = a is IStrictModeOption ? ((IStrictModeOption)a)._strictMode : null;
            ShapeOption shapeOption = new ShapeOption(null, strictMode);
            shapeOption._setOption(a.option());
            shapeOption.shape = a.shape;
            shapeOption.height = a.height;
            shapeOption.width = a.width;
            // A null style stays null here, and the PlotSymbolView setter later supplies a default
            // style.
            shapeOption.style = a.style == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(a.style);
            return shapeOption;
        }
    }
}
