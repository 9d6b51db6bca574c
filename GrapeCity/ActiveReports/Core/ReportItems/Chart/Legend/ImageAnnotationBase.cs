/*
 * Shared model for image annotations: size, angle and image source are read from the option
 * through rule values and laid onto an ImageShape. CreateAnnotationPosition builds the shape with
 * the option's position and placement. ApplySizeAndRotation sets its rotation and resolves the
 * image through the definition's image provider, and UpdateLayout fills its image width and
 * height. Those sizes come from the explicit width and height, and AnnotationLayoutHelper fills
 * any that are unset from the parent point.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class ImageAnnotationBase<T, OwnerT, LayoutStrategyT> : AnnotationCoordinateView<T, OwnerT, LayoutStrategyT>, IScalableView, IImageModel
        where T : IImageSource
        where OwnerT : IOverlayDefinition
        where LayoutStrategyT : AnnotationOverlayHost, IDefinitionProvider<OwnerT>, IDataSource<T>
    {
        public ImageAnnotationBase(LayoutStrategyT layoutStrategy, GroupView parent)
            : base(layoutStrategy, parent)
        {
        }
        #region IScalableView

        public void _setInnerWidth(double? value)
        {
            _innerWidth = value;
        }

        public void _setInnerHeight(double? value)
        {
            _innerHeight = value;
        }

        /// <summary>
        /// The inner sizes hold the final image size, and a null value is passed to the shape as it
        /// is.
        /// </summary>
        double? _innerWidth;

        double? _innerHeight;
        #endregion

        #region IImageModel
        public double? _getWidth()
        {
            // Null means no explicit width, which lets AnnotationLayoutHelper take the parent's
            // dimension instead.
            return StringHelper._toNumberOrNull(GetRuleValue(nameof(IImageSource.width), GetOption().width, false));
        }

        public double? _getHeight()
        {
            return StringHelper._toNumberOrNull(GetRuleValue(nameof(IImageSource.height), GetOption().height, false));
        }

        public string source
        {
            get
            {
                return StringHelper._toStringOrNull(GetRuleValue(nameof(source), this.GetOption().source, false));
            }
        }

        public double? width
        {
            get
            {
                return _getWidth();
            }
        }

        public double? height
        {
            get
            {
                return _getHeight();
            }
        }

        public double? angle
        {
            get
            {
                return StringHelper._toNumberOrNull(GetRuleValue(nameof(angle), GetOption().angle, false));
            }
        }
        #endregion

        #region Protected methods

        public ImageShape _positionImageAnnotation()
        {
            // Returns null when the annotation is not an ImageShape, so callers rely on
            // CreateAnnotationPosition having produced one.
            return this.annotation as ImageShape;
        }

        protected override IAnnotation CreateAnnotationPosition()
        {
            return new ImageShape()
            {
                position = this.GetOption().position,
                placement = this.GetOption().placement
            };
        }

        protected override void ApplySizeAndRotation(IAnnotation annotationPositionPath)
        {
            (annotationPositionPath as ImageShape).rotate = this.angle;
            _positionImageAnnotation().image = this._getDefinition()._imageProvider.getImageInfo(this.source);
        }

        protected override void UpdateLayout()
        {
            var def = this.GetOption();
            // Seeding from the explicit sizes must come before the helper call, because the helper
            // only overwrites dimensions whose explicit size is null.
            _innerHeight = _getHeight();
            _innerWidth = _getWidth();
            AnnotationLayoutHelper._layout(this);
            var annotationImagePath = this._positionImageAnnotation();
            annotationImagePath.imageWidth = _innerWidth;
            annotationImagePath.imageHeight = _innerHeight;
        }
        #endregion

    }
}
