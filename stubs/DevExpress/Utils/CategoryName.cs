// Stand-in for the DevExpress library: DevExpress.Utils.CategoryName.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public static class CategoryName
    {
        public const string Appearance = "Appearance";
        public const string Behavior = "Behavior";
        public const string Data = "Data";
        public const string Format = "Format";
        public const string Layout = "Layout";
        public const string Options = "Options";
        public const string Properties = "Properties";
        public const string Events = "Events";
    }
}
