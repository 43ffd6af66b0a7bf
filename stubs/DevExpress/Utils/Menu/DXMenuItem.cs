// Stand-in for the DevExpress library: DevExpress.Utils.Menu.DXMenuItem.
using System;

namespace DevExpress.Utils.Menu
{
    public class DXMenuItem
    {
        public DXMenuItem() : this("") { }
        public DXMenuItem(string caption) { Caption = caption; Enabled = true; Visible = true; }
        public DXMenuItem(string caption, EventHandler click) : this(caption) { if (click != null) Click += click; }
        public event EventHandler Click;
        public string Caption { get; set; }
        public object Tag { get; set; }
        public bool Enabled { get; set; }
        public bool Visible { get; set; }
        public void GenerateClickEvent() { Click?.Invoke(this, EventArgs.Empty); }
    }
}
