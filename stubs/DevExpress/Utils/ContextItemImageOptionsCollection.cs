// Stand-in for the DevExpress library: DevExpress.Utils.ContextItemImageOptionsCollection.

namespace DevExpress.Utils
{
    public class ContextItemImageOptionsCollection
    {
        public ImageOptions ItemNormal { get; } = new ImageOptions();
        public ImageOptions ItemHovered { get; } = new ImageOptions();
    }
}
