/*
 * Turns each plot point into a data-label view. When the point carries label text, it builds a
 * label from the point's annotation option and attaches both the text content and a positioning
 * agent to it. Points without text, or whose label, content or agent cannot be built, yield null.
 */
using GrapeCity.ActiveReports.Rendering.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataLabelContentBuilder<T0, T1, T2> : LabelBuilderBase<T0, T1, T2, ILabelView> where T0 : IPlotView where T1 : ILabelTemplate where T2 : IDataLabelDefinition, IDataSource<T1>
    {
        public DataLabelContentBuilder(T0 plotView, T2 definition) : base(plotView, definition)
        {
        }

        protected override ILabelView CreateLabel(IPointView2 point)
        {
            ITextContent dataLabel = point._dataLabel();
            if (dataLabel == null)
            {
                return null;
            }

            AnnotationOption option = point._getTextOption() as AnnotationOption;
            var label = AnnotationBuilderFactory._getBuilder(point, option)._build();
            if (label != null)
            {
                IJunctionSource content = DataLabelFactory._build(dataLabel, option, nqe(option));
                IAttachmentAgentProvider agentProvider = AttachmentFactory._build(point, option);
                // Both pieces are required, so a label missing either one is dropped instead of
                // being returned half set up.
                if (content == null || agentProvider == null)
                {
                    return null;
                }

                label._setContent(content);
                label.BindAgent(agentProvider);
            }

            return label;
        }
    }
}
