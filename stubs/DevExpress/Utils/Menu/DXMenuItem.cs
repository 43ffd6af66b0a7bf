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
        public DXMenuItem(string caption, EventHandler click, DevExpress.Utils.Svg.SvgImage svgImage) : this(caption, click) { SvgImage = svgImage; }
        public DevExpress.Utils.Svg.SvgImage SvgImage { get; set; }
        public DXMenuItem(string caption, EventHandler click, int imageIndex) : this(caption, click) { ImageIndex = imageIndex; }
        public int ImageIndex { get; set; } = -1;
        public System.Drawing.Image Image { get; set; }
        /// <summary>The priority orders merged menu items in the real suite; the stand-in keeps the items in the order added.</summary>
        public DXMenuItem(string caption, EventHandler click, DevExpress.Utils.Svg.SvgImage svgImage, DXMenuItemPriority priority) : this(caption, click, svgImage) { Priority = priority; }
        public DXMenuItemPriority Priority { get; set; } = DXMenuItemPriority.Normal;
        public DevExpress.Utils.ImageOptions ImageOptions { get; } = new DevExpress.Utils.ImageOptions();
        public System.Drawing.Image GetImage() { return Image ?? ImageOptions.Image; }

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
