// Stand-in for the DevExpress library: DevExpress.Skins.ISkinProvider.
namespace DevExpress.Skins
{
    public interface ISkinProvider
    {
        string SkinName { get; }
    }
}
