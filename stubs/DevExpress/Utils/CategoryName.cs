// Stand-in for the DevExpress library: DevExpress.Utils.CategoryName.


namespace DevExpress.Utils
{
    public static class CategoryName
    {
        public const string Appearance = "Appearance";
        public const string Behavior = "Behavior";
        public const string Data = "Data";
        public const string Layout = "Layout";
        public const string Format = "Format";
    }
}
