// Stand-in for the DevExpress library: DevExpress.Utils.MVVM.Services.IDocumentAdapterFactory.
namespace DevExpress.Utils.MVVM.Services
{
    /// <summary>A container that navigation services show their views in (the navigation frame).</summary>
    public interface IDocumentAdapterFactory
    {
    }
}
