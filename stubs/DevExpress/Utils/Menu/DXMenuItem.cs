// Stand-in for the DevExpress library: DevExpress.Utils.Menu.DXMenuItem.
using System;

namespace DevExpress.Utils.Menu
{
    public class DXMenuItem
    {
        public DXMenuItem() { }
        public DXMenuItem(string caption) { Caption = caption; }
        public DXMenuItem(string caption, EventHandler click) : this(caption) { if (click != null) Click += click; }
        public DXMenuItem(string caption, EventHandler click, System.Drawing.Image image) : this(caption, click) { Image = image; }
        public System.Drawing.Image Image { get; set; }

        public string Caption { get; set; } = "";
        public object Tag { get; set; }
        public bool Visible { get; set; } = true;
        public bool Enabled { get; set; } = true;
        public bool BeginGroup { get; set; }
        public event EventHandler Click;

        public void OnClick() { Click?.Invoke(this, EventArgs.Empty); }
        /// <summary>Raises Click.</summary>
        public void GenerateClickEvent() { OnClick(); }
    }
}
