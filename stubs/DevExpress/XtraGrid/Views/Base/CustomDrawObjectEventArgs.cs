// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.CustomDrawObjectEventArgs.
using System;
using System.Drawing;
using DevExpress.Utils;

namespace DevExpress.XtraGrid.Views.Base
{
    public class CustomDrawObjectEventArgs : EventArgs
    {
        public CustomDrawObjectEventArgs(Graphics graphics, AppearanceObject appearance) { Graphics = graphics; Appearance = appearance ?? new AppearanceObject(); }
        public Graphics Graphics { get; }
        public AppearanceObject Appearance { get; }
        public bool Handled { get; set; }
    }
}
