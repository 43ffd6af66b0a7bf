// Stand-in for the DevExpress library: DevExpress.Utils.SharedImageCollection.
using System.ComponentModel;

namespace DevExpress.Utils
{
    /// <summary>
    /// Holds no images, unlike the library's shared collection, which keeps them in its
    /// ImageSource.
    /// </summary>
    public class SharedImageCollection : Component
    {
        public static bool AllowModifyingResources { get; set; } = true;
        public SharedImageCollection() { }
        public SharedImageCollection(IContainer container) { container?.Add(this); }
    }
}
