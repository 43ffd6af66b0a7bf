// Stand-in for the DevExpress library: DevExpress.XtraBars.BarItem (shown as a tool strip button).
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraBars
{
    public class BarItem : BarItemLink
    {
        private ToolStripItem _strip;
        public string Caption { get => Strip.Text; set => Strip.Text = value; }
        public int Id { get; set; }
        /// <summary>Texts the real suite shows in menus and screen readers; kept.</summary>
        public string Description { get; set; }
        public string AccessibleDescription { get; set; }
        public string Name { get; set; } = "";
        public BarManagerCategory Category { get; set; }
        public bool Enabled { get => Strip.Enabled; set { _enabled = value; Strip.Enabled = value; } }
        private bool _enabled = true;
        public object Tag { get; set; }
        public bool Visible { get => Visibility != BarItemVisibility.Never; set => Visibility = value ? BarItemVisibility.Always : BarItemVisibility.Never; }
        /// <summary>Never hides the item's button; the other values show it.</summary>
        public BarItemVisibility Visibility { get => _visibility; set { _visibility = value; Strip.Visible = value != BarItemVisibility.Never; Ribbon?.RequestLayout(); } }
        /// <summary>The ribbon whose items hold this item (it lays its strip out again when the item shows or hides).</summary>
        internal DevExpress.XtraBars.Ribbon.RibbonControl Ribbon { get; set; }
        private BarItemVisibility _visibility = BarItemVisibility.Always;
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public BarItemImageOptions ImageOptions { get; } = new BarItemImageOptions();
        public bool CausesValidation { get; set; }
        public int ImageIndex { get => ImageOptions.ImageIndex; set => ImageOptions.ImageIndex = value; }
        public int LargeImageIndex { get; set; } = -1;
        /// <summary>True: the caption's markup is drawn, not shown (a static item shows it as a label with markup does).</summary>
        public DevExpress.Utils.DefaultBoolean AllowHtmlText { get => _allowHtmlText; set { _allowHtmlText = value; RenewStrip(); } }
        private DevExpress.Utils.DefaultBoolean _allowHtmlText = DevExpress.Utils.DefaultBoolean.Default;
        public event ItemClickEventHandler ItemClick;
        public DevExpress.XtraBars.Ribbon.RibbonItemStyles RibbonStyle { get; set; }
        public bool AllowTextClipping { get; set; } = true;
        public DevExpress.Utils.SuperToolTip SuperTip { get; set; }
        public System.Guid CategoryGuid { get; set; }
        public BarItemPaintStyle PaintStyle { get; set; }
        public BarItemLinkAlignment Alignment { get; set; }
        public string ShortcutKeyDisplayString { get; set; } = "";
        /// <summary>The item of a link; the links of the stand-in's link collections are the items themselves.</summary>
        public BarItem Item => this;
        public DevExpress.Utils.DefaultBoolean ShowItemShortcut { get; set; }
        public BarShortcut ItemShortcut { get; set; }
        /// <summary>The item's image (ImageOptions.Image).</summary>
        public System.Drawing.Image Glyph { get => ImageOptions.Image; set => ImageOptions.Image = value; }
        /// <summary>The item's large image (ImageOptions.LargeImage).</summary>
        public System.Drawing.Image LargeGlyph { get => ImageOptions.LargeImage; set => ImageOptions.LargeImage = value; }
        /// <summary>The tool strip item that shows this item and raises its ItemClick (an item with a menu: the menu's
        /// entries raise theirs).</summary>
        internal ToolStripItem Strip
        {
            get
            {
                if (_strip == null) _strip = NewStrip();
                return _strip;
            }
        }
        /// <summary>The kind of tool strip item the item needs now: a button; a drop-down for an item with a menu.</summary>
        internal virtual ToolStripItem CreateStrip() { return new ToolStripButton(); }
        ToolStripItem NewStrip()
        {
            var strip = CreateStrip();
            strip.AutoToolTip = false;
            if (strip is ToolStripSplitButton split) split.ButtonClick += (s, e) => PerformClick();
            else if (!(strip is ToolStripDropDownItem)) strip.Click += (s, e) => PerformClick();
            return strip;
        }
        /// <summary>After a change of the item's kind (a menu given or taken): a new tool strip item in the old one's place,
        /// with its caption, state, tip and image.</summary>
        internal void RenewStrip()
        {
            if (_strip == null || CreateStrip().GetType() == _strip.GetType()) return;
            var old = _strip;
            _strip = NewStrip();
            _strip.Text = old.Text;
            _strip.Enabled = _enabled;
            _strip.Visible = Visible;
            _strip.ToolTipText = old.ToolTipText;
            _strip.Image = old.Image;
            var owner = old.Owner;
            if (owner == null) return;
            int i = owner.Items.IndexOf(old);
            owner.Items.Remove(old);
            owner.Items.Insert(i, _strip);
        }
        /// <summary>Raises ItemClick when the item is enabled.</summary>
        public void PerformClick()
        {
            if (Enabled) ItemClick?.Invoke(this, new ItemClickEventArgs(this, null));
        }
        /// <summary>The tooltip of the item's button.</summary>
        public string Hint { get => Strip.ToolTipText; set => Strip.ToolTipText = value; }
    }
}
