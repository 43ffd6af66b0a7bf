// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonPageGroup.
using System.ComponentModel;
using DevExpress.Utils;

namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonPageGroup : Component
    {
        public RibbonPageGroup() { ItemLinks.Changed = () => Ribbon?.RequestLayout(); }
        public DefaultBoolean CaptionButtonVisible { get; set; } = DefaultBoolean.Default;
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
        public bool AllowMinimize { get; set; } = true;
        public DevExpress.Utils.SuperToolTip SuperTip { get; set; }
        public bool ShowCaptionButton { get; set; } = true;
        public bool AllowTextClipping { get; set; } = true;
        public string Name { get; set; } = "";
        public DevExpress.Utils.ImageOptions ImageOptions { get; } = new DevExpress.Utils.ImageOptions();
        public RibbonPageGroupItemsLayout ItemsLayout { get; set; }
        public RibbonPageGroupState State { get; set; }
        public string Text { get; set; } = "";
        public bool Visible { get { return visible; } set { visible = value; Ribbon?.RequestLayout(); } }
        bool visible = true;
        /// <summary>The ribbon the group is shown in: as set by its form, else its page's.</summary>
        public RibbonControl Ribbon { get => ribbon ?? Page?.Ribbon; set => ribbon = value; }
        RibbonControl ribbon;
        /// <summary>The page the group was added to.</summary>
        public RibbonPage Page { get; internal set; }
        /// <summary>Raised when the caption button of the group is clicked.</summary>
        public event RibbonPageGroupEventHandler CaptionButtonClick;
        public void PerformCaptionButtonClick() { CaptionButtonClick?.Invoke(this, new RibbonPageGroupEventArgs(this)); }
        bool enabled = true;
        /// <summary>Enables or disables the group's items together.</summary>
        public bool Enabled
        {
            get { return enabled; }
            set { enabled = value; foreach (var link in ItemLinks) if (link is BarItem item) item.Enabled = value; }
        }
    }
}
