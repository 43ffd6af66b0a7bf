// Stand-in for the DevExpress library: DevExpress.Utils.DxImageUri.
namespace DevExpress.Utils
{
    /// <summary>The name of an image of the vendor's image gallery; kept, not drawn.</summary>
    public class DxImageUri
    {
        public string Uri { get; set; } = "";
    }
}
