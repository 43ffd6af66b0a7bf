// Stand-in for the DevExpress library: DevExpress.Skins.SkinManager.
namespace DevExpress.Skins
{
    /// <summary>No skins are drawn by the stand-in: the switches are kept.</summary>
    public static class SkinManager
    {
        public static bool FormSkinsEnabled { get; private set; }
        public static bool MdiFormSkinsEnabled { get; private set; }
        public static void EnableFormSkins() { FormSkinsEnabled = true; }
        public static void EnableMdiFormSkins() { MdiFormSkinsEnabled = true; }
        public static bool AllowFormSkins => FormSkinsEnabled;
        public static void DisableFormSkins() { FormSkinsEnabled = false; }
    }
}
