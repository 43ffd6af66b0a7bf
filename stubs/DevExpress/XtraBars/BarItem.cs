// Stand-in for the DevExpress library: DevExpress.XtraBars.BarItem.
using System;
using System.ComponentModel;
using DevExpress.Utils;

namespace DevExpress.XtraBars
{
    public class BarItem : Component
    {
        public BarItem() { ImageOptions = new ImageOptions(); Enabled = true; }
        public event ItemClickEventHandler ItemClick;
        public string Caption { get; set; }
        public int Id { get; set; }
        public string Name { get; set; }
        public bool Enabled { get; set; }
        public ImageOptions ImageOptions { get; private set; }
        public void PerformClick() { ItemClick?.Invoke(this, new ItemClickEventArgs(this, null)); }
    }
}
