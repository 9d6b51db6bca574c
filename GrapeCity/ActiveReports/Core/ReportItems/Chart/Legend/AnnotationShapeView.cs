/*
 * Annotation view that draws an ellipse whose width, height and angle come from the option, each
 * passed through GetRuleValue under a looked-up key so that rules can override it.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class AnnotationShapeView<T0, T1, T2> : AnnotationCoordinateView<T0, T1, T2>, IPointContainerView, LineAnnotationView, IAnnotationOverlayModel, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ItemView, IShapeSizeModel, IOverlayItemModel where T0 : IRotatedLabel where T1 : IOverlayDefinition where T2 : AnnotationOverlayHost, IDefinitionProvider<T1>, IDataSource<T0>
    {
        public AnnotationShapeView(T2 host, GroupView group) : base(host, group) {}

        /// <summary>
        /// Height and width are converted with HashHelper._anyObjectToNumber and are plain doubles,
        /// while angle goes through _toNumberOrNull and may be null.
        /// </summary>
        public double height { get { return HashHelper._anyObjectToNumber(GetRuleValue(ResourceStrings.LookupString("", 63455), GetOption().height, EmbeddedArrays.GetInt(0) != 0)); } }
        public double width { get { return HashHelper._anyObjectToNumber(GetRuleValue(ResourceStrings.LookupString("", 61442), GetOption().width, EmbeddedArrays.GetInt(0) != 0)); } }
        public System.Nullable<double> angle { get { return StringHelper._toNumberOrNull(GetRuleValue(ResourceStrings.LookupString("", 62250), GetOption().angle, EmbeddedArrays.GetInt(0) != 0)); } }

        /// <summary>
        /// Called from the base constructor, so it may use only GetOption and state set before that
        /// point; the ellipse takes its position and placement from the option.
        /// </summary>
        protected override IAnnotation CreateAnnotation()
        {
            return new EllipseShape() { position = GetOption().position, placement = GetOption().placement };
        }

        /// <summary>
        /// Reads width, height and angle through the rule-aware properties above each time it runs,
        /// and treats the target as the EllipseShape made by CreateAnnotation.
        /// </summary>
        protected override void ApplySizeAndRotation(IAnnotation target)
        {
            EllipseShape shape = target as EllipseShape;
            shape.width = width;
            shape.height = height;
            shape.rotate = angle;
        }
    }
}
