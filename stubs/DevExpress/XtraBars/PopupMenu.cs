// Stand-in for the DevExpress library: DevExpress.XtraBars.PopupMenu.
using System.ComponentModel;

namespace DevExpress.XtraBars
{
    public class PopupMenu : Component, ISupportInitialize
    {
        public PopupMenu() { }
        public PopupMenu(IContainer container) { container?.Add(this); }
        public MenuDrawMode MenuDrawMode { get; set; }
        public string Name { get; set; } = "";
        public void BeginInit() { }
        public void EndInit() { }
    }
}
