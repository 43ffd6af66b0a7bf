// Stand-in for the DevExpress library: DevExpress.UserSkins.BonusSkins.
namespace DevExpress.UserSkins
{
    /// <summary>No skins are drawn by the stand-in: registering the bonus skins has nothing to do.</summary>
    public static class BonusSkins
    {
        public static void Register() { }
    }
}
