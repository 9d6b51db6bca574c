/*
 * Holds a formula as a tree of text terms for display in a chart legend. Each term has its own
 * text, leading children drawn right after it, an optional exponent drawn smaller and raised, and
 * appended children placed after a gap. preview measures the tree from the root and stores each
 * term's bounds and the style; translate then moves those bounds and render draws every text at
 * its stored spot, so nothing is drawn until preview has run. toString gives a plain-text form
 * with exponents written as ^{...}.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class FormulaTerm {
        readonly string text;
        /// <summary>
        /// Font scale from the last layout, reused by DrawText so text is drawn at the size it was
        /// measured at.
        /// </summary>
        double scale = 0;
        readonly List<FormulaTerm> leading;
        FormulaTerm exponent;
        readonly List<FormulaTerm> appended;
        /// <summary>
        /// Set by Layout; the box runs from y − height down to the baseline y.
        /// </summary>
        IRectangle bounds;
        IStyle2 style;

        public static FormulaTerm CreatePlus()      { return new FormulaTerm(""); }
        public static FormulaTerm CreateMinus()     { return new FormulaTerm(""); }
        public static FormulaTerm CreateEquals()    { return new FormulaTerm(""); }
        public static FormulaTerm CreateFunctionX() { return new FormulaTerm(""); }

        /// <summary>
        /// Builds a sign term chosen by whether value is negative, followed by |value| formatted to
        /// digits; with omitUnit a magnitude of exactly 1 prints no number.
        /// </summary>
        public static FormulaTerm _addNum(double value, double digits,
            bool omitUnit = false)
        {
            FormulaTerm sign = (value >= 0) ? CreatePlus() : CreateMinus();
            sign.append(omitUnit && System.Math.Abs(value) == 1 ? new FormulaTerm("") : new FormulaTerm(NumberFormatter._numberToString(System.Math.Abs(value), digits, EmbeddedArrays.GetDouble(49))));
            return new FormulaTerm("").AddLeading(sign);
        }

        /// <summary>
        /// Non-negative values give one number term; negative values give the minus term with
        /// |value| as its leading child. With the flag set, a value of exactly 1 prints nothing so
        /// the variable stands alone.
        /// </summary>
        public static FormulaTerm _multiplyNum(double value, double digits,
            bool gapBetweenCoefficientAndVariable = true)
        {
            return value >= 0 ? new FormulaTerm(gapBetweenCoefficientAndVariable && value == 1 ? "" : NumberFormatter._numberToString(value, digits, EmbeddedArrays.GetDouble(49)))
                : (CreateMinus().AddLeading(new FormulaTerm(gapBetweenCoefficientAndVariable && value == EmbeddedArrays.GetDouble(25) ? "" : NumberFormatter._numberToString(System.Math.Abs(value), digits, EmbeddedArrays.GetDouble(49)))));
        }

        public static FormulaTerm Parenthesize(FormulaTerm inner) { return new FormulaTerm("").AddLeading(inner).AddLeading(new FormulaTerm("")); }
        public static FormulaTerm Variable(string name)           { return new FormulaTerm(name); }
        public static FormulaTerm CreateSin()                     { return new FormulaTerm(""); }
        public static FormulaTerm CreateCos()                     { return new FormulaTerm(""); }

        public FormulaTerm(string text = "")
        {
            this.text = text;
            leading = new List<FormulaTerm>();
            exponent = null;
            appended = new List<FormulaTerm>();

        }
        public IRectangle CopyBounds() { return bounds.clone(); }
        /// <summary>
        /// Returns this, so chained AddLeading calls all attach to the same term.
        /// </summary>
        public FormulaTerm AddLeading(FormulaTerm term)
        {
            ArrayExtensions.Append(leading, new FormulaTerm[] { term });
            return this;
        }
        /// <summary>
        /// Replaces any earlier exponent.
        /// </summary>
        public FormulaTerm raise(FormulaTerm term)
        {
            exponent = term;
            return this;
        }
        /// <summary>
        /// Returns the appended term rather than this, so a chained call continues on the new term.
        /// </summary>
        public FormulaTerm append(FormulaTerm term)
        {
            ArrayExtensions.Append(appended, new FormulaTerm[] { term });
            return term;
        }
        /// <summary>
        /// Own text and leading children are joined without separators, then a non-empty exponent,
        /// then each appended child after a space; e.g. text "2", leading "x" and exponent "3" give
        /// "2x^{3}".
        /// </summary>
        public string toString()
        {
            string result = text + ArrayExtensions.Join(ArrayExtensions.Map(leading, (FormulaTerm term) => term.toString()), "");
            if (exponent != null && exponent.toString() != null && exponent.toString() != "")
                result += "^{" + exponent.toString() + "}";
            foreach (var term in appended)
                result += " " + term.toString();
            return result;
        }
        /// <summary>
        /// Lays out the subtree with (x, y) as the bottom-left baseline point and stores the
        /// resulting box in bounds.
        /// </summary>
        void Layout(IChartRenderer renderer, double fontScale, double x, double y, double raiseOffset, double spacing)
        {
            string fontSize = renderer.fontSize;
            scale = fontScale;
            renderer.fontSize = StyleBuilder._scaleVisualValue(fontSize, fontScale);
            // The font is scaled only for measuring and restored at once, so the parent and
            // siblings are measured at their own size.
            ISize measured = (text.Length > 0 ? renderer.measureSingleLineString(text) : GeometryFactory.buildSize(0, 0)); renderer.fontSize = fontSize;
            double height = measured.height, width = measured.width;
            foreach (FormulaTerm term in leading)
            {
                term.Layout(renderer, fontScale, x + width, y, raiseOffset, spacing);
                ISize size = term.bounds.size;
                height = System.Math.Max(height, size.height);
                width += size.width;
            }
            if (exponent != null)
            {
                // Exponents use two thirds of the font scale and sit on a baseline raised by the
                // current height minus raiseOffset; e.g. height 12 and raiseOffset 4 put it at y −
                // 8.
                exponent.Layout(renderer, fontScale * 2 / 3, x + width, y - height + raiseOffset, raiseOffset, spacing);
                var size = exponent.bounds.size;
                // Only the part of the exponent above raiseOffset adds height: an 8-high exponent
                // with raiseOffset 4 adds 4.
                height += System.Math.Max(size.height - raiseOffset, 0);
                width += size.width;
            }
            foreach (FormulaTerm term in appended)
            {
                // Appended children, unlike leading ones, are separated by spacing.
                width += spacing;
                term.Layout(renderer, fontScale, x + width, y, raiseOffset, spacing);
                ISize size = term.bounds.size;
                height = System.Math.Max(height, size.height);
                width += size.width;
            }
            bounds = GeometryFactory.buildRectangle(x, y - height, width, height);
        }
        public void preview(IChartRenderer renderer, IStyle2 termStyle)
        {
            renderer.beginTransform();
            // Both offsets come from measuring one sample character: a fraction of its height
            // lifts exponents and a fraction of its width separates appended terms.
            ISize sample = renderer.measureSingleLineString("$");
            double
                raiseOffset = sample.height / 2.25,
                    spacing = sample.width / 3.18;
            // The style is applied before layout so measurement uses the same font that render
            // will use; the transform pair keeps it from leaking into later drawing.
            StyleBuilder._applyAllStyle(renderer, termStyle);
            Layout(renderer, 1, 0, 0, raiseOffset, spacing);
            renderer.restoreTransform();
            style = termStyle;
        }
        /// <summary>
        /// Moves the whole subtree by the same offset, keeping the layout intact.
        /// </summary>
        public void translate(double dx, double dy)
        {
            bounds.top += dy;
            bounds.left += dx;
            foreach (FormulaTerm term in leading)
                term.translate(dx, dy);
            if (exponent != null)
                exponent.translate(dx, dy);
            foreach (FormulaTerm term in appended)
                term.translate(dx, dy);
        }
        public void render(IChartRenderer renderer)
        {
            // A term that was never laid out has no position and draws nothing.
            if (bounds == null) { return; }
            renderer.beginTransform();
            StyleBuilder._applyAllStyle(renderer, style);
            RenderTree(renderer);
            renderer.restoreTransform();
        }
        /// <summary>
        /// Only the root applies style; children draw in the same order Layout placed them.
        /// </summary>
        void RenderTree(IChartRenderer renderer)
        {
            DrawText(renderer);
            foreach (FormulaTerm term in leading)
                term.RenderTree(renderer);
            if (exponent != null)
                exponent.RenderTree(renderer);
            foreach (FormulaTerm term in appended)
                term.RenderTree(renderer);
        }
        void DrawText(IChartRenderer renderer)
        {
            string fontSize = renderer.fontSize;
            renderer.fontSize = StyleBuilder._scaleVisualValue(fontSize, scale);
            // Text is drawn at the stored left and bottom, which is the baseline Layout used.
            renderer.drawSingleLineString(text, bounds.left, bounds.bottom, null, null);
            renderer.fontSize = fontSize;
        }
    }
}
