/*
 * Resolves an image source string to image info through a builder, using
 * ImageInfoDefaults._imageInfoBuilder when none is given and passing along the optional loader,
 * which may stay null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ImageInfoProvider : IImageInfoProvider
    {
        private readonly IImageInfoBuilder builder;
        private readonly IWaitableLoader loader;

        public ImageInfoProvider(IImageInfoBuilder builder = null, IWaitableLoader loader = null) : base()
        {
            this.builder = (builder != null) ? builder : ImageInfoDefaults._imageInfoBuilder;
            this.loader = loader;
        }
        
        public IImageInfo getImageInfo(string source)
        {
            return builder.buildImageInfo(source, loader);
        }
    }
}
