// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarControl.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraNavBar
{
    /// <summary>A panel holding groups; the active group's control container fills it.</summary>
    public class NavBarControl : Panel, ISupportInitialize
    {
        private NavBarGroup activeGroup;
        public NavBarGroupCollection Groups { get; } = new NavBarGroupCollection();
        public NavBarDragDrop DragDropFlags { get; set; }
        public bool HideGroupCaptions { get; set; }
        public int NavigationPaneGroupClientHeight { get; set; }
        public int NavigationPaneMaxVisibleGroups { get; set; } = -1;
        public bool StoreDefaultPaintStyleName { get; set; }
        /// <summary>Layout information; the stand-in draws no links, so there is nothing to scroll.</summary>
        public DevExpress.XtraNavBar.ViewInfo.NavBarViewInfo GetViewInfo() { return viewInfo; }
        readonly DevExpress.XtraNavBar.ViewInfo.NavBarViewInfo viewInfo = new DevExpress.XtraNavBar.ViewInfo.NavBarViewInfo();
        /// <summary>The active group fills the control, so a point inside it hits that group.</summary>
        public NavBarHitInfo CalcHitInfo(Point pt) { return new NavBarHitInfo { Group = ClientRectangle.Contains(pt) ? activeGroup : null }; }
        public NavBarItemCollection Items { get; } = new NavBarItemCollection();
        public LinkSelectionModeType LinkSelectionMode { get; set; }
        /// <summary>The selected link of the active group; setting it makes the link's group active and selects it there.</summary>
        public NavBarItemLink SelectedLink
        {
            get { return activeGroup?.SelectedLink; }
            set { if (value?.Group == null) { if (activeGroup != null) activeGroup.SelectedLinkIndex = -1; return; } ActiveGroup = value.Group; value.Group.SelectedLinkIndex = value.Group.ItemLinks.IndexOf(value); }
        }
        public NavPaneOptions OptionsNavPane { get; } = new NavPaneOptions();
        public NavBarViewKind PaintStyleKind { get; set; }
        /// <summary>The open group; while none was opened, the first group (a bar with groups always has one open).</summary>
        public NavBarGroup ActiveGroup
        {
            get { return activeGroup ?? (Groups.Count > 0 ? Groups[0] : null); }
            set
            {
                bool changed = activeGroup != value;
                activeGroup = value;
                if (value != null && value.ControlContainer != null) value.ControlContainer.Dock = DockStyle.Fill;
                if (changed && value != null) GroupExpanded?.Invoke(this, new NavBarGroupEventArgs(value));
            }
        }
        /// <summary>Raised when a group opens (becomes the active group).</summary>
        public event EventHandler<NavBarGroupEventArgs> GroupExpanded;
        /// <summary>Raised when a link is pressed (links are not drawn by the stand-in).</summary>
        public event EventHandler<NavBarLinkEventArgs> LinkPressed;
        /// <summary>A drop on the control: the active group, at the end of its links.</summary>
        public event EventHandler<DevExpress.XtraNavBar.ViewInfo.NavBarDragDropEventArgs> NavDragDrop;
        protected override void OnDragDrop(DragEventArgs e) { base.OnDragDrop(e); NavDragDrop?.Invoke(this, new DevExpress.XtraNavBar.ViewInfo.NavBarDragDropEventArgs(e, ActiveGroup, -1)); }
        public object LargeImages { get; set; }
        public object SmallImages { get; set; }
        /// <summary>The appearances of the bar's elements (kept, not drawn).</summary>
        public List<DevExpress.Utils.AppearanceObject> Appearance { get; } = new List<DevExpress.Utils.AppearanceObject>();
        public void BeginUpdate() { SuspendLayout(); }
        public void EndUpdate() { ResumeLayout(); }
        public void BeginInit() { }
        public void EndInit() { ActiveGroup = activeGroup; }
    }
}
