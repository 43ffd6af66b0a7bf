// Stand-in for the DevExpress library: DevExpress.Utils.ImageCollection<TImage, TInfo> (the typed base of an image
// collection such as SvgImageCollection; designers cast to it to add images by resource name).
using System.ComponentModel;

namespace DevExpress.Utils
{
    public abstract class ImageCollection<TImage, TInfo> : Component
    {
        /// <summary>Adds the image of that name from the named assembly's resources.</summary>
        public abstract void Add(string key, string resourceName, string assemblyName);
    }
}
