/*
 * Holds an image source string as an image description that reports no intrinsic size and is
 * always complete. Load does no work of its own and invokes the callback synchronously with this
 * instance, so the callback has run before Load returns.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ImageInfo : ILoadable, IImageInfo
    {
        public ImageInfo(string src)
        {
            this.src = src;
        }

        public string src { get; private set; }

        public double? width
        {
            get
            {
                return null;
            }
        }

        public double? height
        {
            get
            {
                return null;
            }
        }

        public bool _isCompleted()
        {
            return true;
        }


        public void Load(LoadCompletedHandler callback)
        {
            callback((this));
        }
    }
}
