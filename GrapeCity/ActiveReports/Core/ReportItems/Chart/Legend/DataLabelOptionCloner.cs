/*
 * Copies data-label templates. _cloneOf lets a self-cloning source copy itself. Otherwise it
 * builds a DataLabelOptionImpl that carries the source's strict-mode flag and option, then passes
 * source and target to Copy. Copy assigns scope, template and the overlapping-label setting
 * directly, and copies format, style and text style through their own shared cloners.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataLabelOptionCloner : ICloner<ILabelTemplate>
    {

        public ILabelTemplate _cloneOf(ILabelTemplate a)
        {
            if (!(a is ICloneable<ILabelTemplate>))
            {
                bool? f_2_strictMode;
                if ((a is IStrictModeOption) == false)
                {
                    f_2_strictMode = null;
                }
                else
                {
                    f_2_strictMode = ((IStrictModeOption)a)._strictMode;
                }
                var b = new DataLabelOptionImpl(default(JsonElement?), f_2_strictMode);
                b._setOption(a.option());
                // The member transfer lives in Copy so that it can fill an existing target as well
                // as this newly built one.
                Copy(a, b);
                return b;
            }
            return ((ICloneable<ILabelTemplate>)a).clone();
        }
        /// <summary>
        /// <para>将指定的<see cref="ILabelTemplate"/>实例的属性值全部复制到指定<see cref="ILabelTemplate"/>实例中。</para>
        /// </summary>
        /// <param name="a">已复制的实例。</param>
        /// <param name="b">有待复制属性值的实例。</param>
        public void Copy(ILabelTemplate a, ILabelTemplate b)
        {
            // If either argument is null, nothing is written and no exception is raised.
            if ((a == null) || (b == null))
            {
                return;
            }
            // Plain values are assigned as they are. The three nested objects below go through
            // their cloners, and null stays null.
            b.scope = a.scope;
            b.template = a.template;
            b.format =  a.format == null ? null : FormatOptionCloner._formatOptionCloneMarker._cloneOf(a.format);
            b.overlappingLabels = a.overlappingLabels;
            b.style =  a.style == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(a.style);
            b.textStyle =  a.textStyle == null ? null : TextStyleOptionCloner._textStyleOptionCloneMarker._cloneOf(a.textStyle);
        }
        public DataLabelOptionCloner()
        {
        }
        public static readonly DataLabelOptionCloner _dataLabelOptionCloneMaker = new DataLabelOptionCloner();
    }
}
