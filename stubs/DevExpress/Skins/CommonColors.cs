// Stand-in for the DevExpress library: DevExpress.Skins.CommonColors.
namespace DevExpress.Skins
{
    public static class CommonColors
    {
        public const string ReadOnly = "ReadOnly";
        public const string DisabledControl = "DisabledControl";
        public const string Highlight = "Highlight";
    }
}
