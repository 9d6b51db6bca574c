/*
 * A sized shape annotation drawn as an AnnotationLabel2. Its width, height and angle are read from
 * the option through rule values on every access, and ApplySizeAndRotation copies them onto the
 * label, whose position and placement are set when it is created.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class ShapeAnnotationBase<T, OwnerT, LayoutStrategyT>
        : AnnotationCoordinateView<T, OwnerT, LayoutStrategyT>, ISizedModel
        where T : ISizedItem
        where OwnerT : IOverlayDefinition
        where LayoutStrategyT : AnnotationOverlayHost, IDefinitionProvider<OwnerT>, IDataSource<T>
    {
        public ShapeAnnotationBase(LayoutStrategyT layoutStrategy, GroupView parent)
            : base(layoutStrategy, parent)
        {
        }

        /// <summary>
        /// Height and width are plain doubles converted from the rule value, while angle stays
        /// nullable and may be null.
        /// </summary>
        public double height
        {
            get
            {
                return HashHelper._anyObjectToNumber(this.GetRuleValue(nameof(height), this.GetOption().height, false));
            }
        }

        public double width
        {
            get
            {
                return HashHelper._anyObjectToNumber(this.GetRuleValue(nameof(width), this.GetOption().width, false));
            }
        }

        public double? angle
        {
            get
            {
                return StringHelper._toNumberOrNull(this.GetRuleValue(nameof(angle), this.GetOption().angle, false));
            }
        }

        protected override IAnnotation CreateAnnotationPosition()
        {
            return new AnnotationLabel2()
            {
                position = this.GetOption().position,
                placement = this.GetOption().placement
            };
        }

        /// <summary>
        /// Each call reads the current rule values, so the label reflects the rules as they stand
        /// when it is applied.
        /// </summary>
        protected override void ApplySizeAndRotation(IAnnotation annotationPositionPath)
        {
            (annotationPositionPath as AnnotationLabel2).width = this.width;
            (annotationPositionPath as AnnotationLabel2).height = this.height;
            (annotationPositionPath as AnnotationLabel2).rotate = this.angle;
        }
    }
}
