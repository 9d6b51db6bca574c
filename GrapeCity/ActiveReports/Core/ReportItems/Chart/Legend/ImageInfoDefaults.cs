/*
 * Builds ImageInfo objects from source strings, returning null for null or empty sources, and
 * hands each new object to an optional loader before returning it. A shared static instance serves
 * as the default builder.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ImageInfoDefaults : IImageInfoBuilder
    {
        public IImageInfo? buildImageInfo(string src, IWaitableLoader? loadCallback)
        {
            if (HashHelper._isNullOrEmptyString(src))
            {
                return null;
            }

            var imageInfo = new ImageInfo(src);

            if (loadCallback is not null)
            {
                // Loading is started before the object is returned, so the loader sees it first.
                loadCallback.Load(imageInfo);
            }

            return imageInfo;
        }

        static public readonly IImageInfoBuilder _imageInfoBuilder = new ImageInfoDefaults();
    }
}
