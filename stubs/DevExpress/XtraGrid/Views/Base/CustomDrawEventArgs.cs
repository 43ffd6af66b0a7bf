// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Base
{
    /// <summary>Drawing is the renderer's part, not rebuilt: handlers are kept; Cache stays Nothing.</summary>
    public class CustomDrawEventArgs : EventArgs
    {
        public CustomDrawEventArgs(object cache, System.Drawing.Rectangle bounds, DevExpress.Utils.AppearanceObject appearance) { Cache = cache; Bounds = bounds; Appearance = appearance ?? new DevExpress.Utils.AppearanceObject(); }
        public object Cache { get; }
        public System.Drawing.Rectangle Bounds { get; }
        public DevExpress.Utils.AppearanceObject Appearance { get; }
        public bool Handled { get; set; }
    }
}
