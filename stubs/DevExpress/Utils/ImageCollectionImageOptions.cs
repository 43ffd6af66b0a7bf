// Stand-in for the DevExpress library: DevExpress.Utils.ImageCollectionImageOptions.
using System;

namespace DevExpress.Utils
{
    public class ImageCollectionImageOptions : ImageOptions
    {
        protected virtual object GetImageCollection() { return null; }
    }
}
