// Stand-in for the DevExpress library: DevExpress.Office.Services.IUriProvider.
namespace DevExpress.Office.Services
{
    /// <summary>Gives the URIs an HTML export writes for styles and images.</summary>
    public interface IUriProvider
    {
        string CreateCssUri(string rootUri, string styleText, string relativeUri);
        string CreateImageUri(string rootUri, DevExpress.Office.Utils.OfficeImage image, string relativeUri);
    }
}
