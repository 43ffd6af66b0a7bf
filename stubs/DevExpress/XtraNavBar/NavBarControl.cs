// Stand-in for the DevExpress library: DevExpress.XtraNavBar.NavBarControl.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace DevExpress.XtraNavBar
{
    /// <summary>A bar of groups: one header a visible group (its caption), one under another; the open group's control
    /// container, or its links one a line, fills the room under its header, and the later groups' headers stand at the
    /// bottom. A click on a header opens that group; a click on a link selects it.</summary>
    public class NavBarControl : Panel, ISupportInitialize
    {
        private NavBarGroup activeGroup;
        public NavBarControl()
        {
            Groups = new NavBarGroupCollection(this);
            viewInfo = new DevExpress.XtraNavBar.ViewInfo.NavBarViewInfo(this);
            DoubleBuffered = true;
            ResizeRedraw = true;
        }
        public NavBarGroupCollection Groups { get; }
        public NavBarDragDrop DragDropFlags { get; set; }
        public bool HideGroupCaptions { get; set; }
        public int NavigationPaneGroupClientHeight { get; set; }
        public int NavigationPaneMaxVisibleGroups { get; set; } = -1;
        public bool StoreDefaultPaintStyleName { get; set; }
        /// <summary>Layout information: the groups' header bounds; scrolls a link into view.</summary>
        public DevExpress.XtraNavBar.ViewInfo.NavBarViewInfo GetViewInfo() { return viewInfo; }
        readonly DevExpress.XtraNavBar.ViewInfo.NavBarViewInfo viewInfo;
        /// <summary>The group whose header or open room holds the point.</summary>
        public NavBarHitInfo CalcHitInfo(Point pt)
        {
            var group = VisibleGroups.FirstOrDefault(g => HeaderBounds(g).Contains(pt));
            if (group == null && ContentBounds().Contains(pt)) group = ActiveGroup;
            return new NavBarHitInfo { Group = group };
        }
        public NavBarItemCollection Items { get; } = new NavBarItemCollection();
        public LinkSelectionModeType LinkSelectionMode { get; set; }
        /// <summary>The selected link of the active group; setting it makes the link's group active and selects it there.</summary>
        public NavBarItemLink SelectedLink
        {
            get { return activeGroup?.SelectedLink; }
            set { if (value?.Group == null) { if (activeGroup != null) activeGroup.SelectedLinkIndex = -1; Invalidate(); return; } ActiveGroup = value.Group; value.Group.SelectedLinkIndex = value.Group.ItemLinks.IndexOf(value); Invalidate(); }
        }
        public NavPaneOptions OptionsNavPane { get; } = new NavPaneOptions();
        public NavBarViewKind PaintStyleKind { get; set; }
        /// <summary>The open group (the only one Expanded); while none was opened, the first group (a bar with groups always has one open).</summary>
        public NavBarGroup ActiveGroup
        {
            get { return activeGroup ?? (Groups.Count > 0 ? Groups[0] : null); }
            set
            {
                bool changed = activeGroup != value;
                activeGroup = value;
                if (value != null) foreach (var g in Groups) g.Expanded = g == value;
                topLink = 0;
                Relayout();
                if (changed && value != null) GroupExpanded?.Invoke(this, new NavBarGroupEventArgs(value));
            }
        }
        /// <summary>Raised when a group opens (becomes the active group).</summary>
        public event EventHandler<NavBarGroupEventArgs> GroupExpanded;
        /// <summary>Raised when a link is pressed with the left button.</summary>
        public event EventHandler<NavBarLinkEventArgs> LinkPressed;
        /// <summary>A drop on the control: the active group, at the end of its links.</summary>
        public event EventHandler<DevExpress.XtraNavBar.ViewInfo.NavBarDragDropEventArgs> NavDragDrop;
        protected override void OnDragDrop(DragEventArgs e) { base.OnDragDrop(e); NavDragDrop?.Invoke(this, new DevExpress.XtraNavBar.ViewInfo.NavBarDragDropEventArgs(e, ActiveGroup, -1)); }
        public object LargeImages { get; set; }
        public object SmallImages { get; set; }
        /// <summary>The appearances of the bar's elements (kept, not drawn).</summary>
        public List<DevExpress.Utils.AppearanceObject> Appearance { get; } = new List<DevExpress.Utils.AppearanceObject>();
        public void BeginUpdate() { SuspendLayout(); }
        public void EndUpdate() { ResumeLayout(); Relayout(); }
        public void BeginInit() { }
        public void EndInit() { ActiveGroup = activeGroup; }

        int topLink;
        NavBarItemLink pressed;
        int HeaderHeight { get { return Font.Height + 10; } }
        int LinkHeight { get { return Font.Height + 6; } }
        List<NavBarGroup> VisibleGroups { get { return Groups.Where(g => g.Visible).ToList(); } }

        /// <summary>The header of a visible group: the open group's and those before it from the top, the rest from the bottom.</summary>
        internal Rectangle HeaderBounds(NavBarGroup group)
        {
            var vis = VisibleGroups;
            int i = vis.IndexOf(group), open = vis.IndexOf(ActiveGroup), h = HeaderHeight;
            if (i < 0) return Rectangle.Empty;
            int y = open < 0 || i <= open ? i * h : ClientSize.Height - (vis.Count - i) * h;
            return new Rectangle(0, y, ClientSize.Width, h);
        }
        /// <summary>The room of the open group, between its header and the next header.</summary>
        Rectangle ContentBounds()
        {
            var vis = VisibleGroups;
            int open = vis.IndexOf(ActiveGroup), h = HeaderHeight;
            if (open < 0) return Rectangle.Empty;
            int top = (open + 1) * h, bottom = ClientSize.Height - (vis.Count - open - 1) * h;
            return new Rectangle(0, top, ClientSize.Width, Math.Max(0, bottom - top));
        }
        List<NavBarItemLink> ShownLinks(NavBarGroup g) { return g.ItemLinks.Where(l => l.Visible).ToList(); }
        /// <summary>The link of the open group under a point (no container).</summary>
        NavBarItemLink LinkAt(Point pt)
        {
            var g = ActiveGroup; var r = ContentBounds();
            if (g == null || g.ControlContainer != null || !r.Contains(pt)) return null;
            var links = ShownLinks(g); int i = topLink + (pt.Y - r.Top) / LinkHeight;
            return i < links.Count ? links[i] : null;
        }
        /// <summary>Scrolls the open group's links so that the link is shown.</summary>
        internal void MakeLinkVisible(NavBarItemLink link)
        {
            int i = link?.Group == null ? -1 : ShownLinks(link.Group).IndexOf(link), rows = Math.Max(1, ContentBounds().Height / LinkHeight);
            if (i < 0) return;
            if (i < topLink) topLink = i; else if (i >= topLink + rows) topLink = i - rows + 1;
            Invalidate();
        }

        /// <summary>Puts the groups' containers into the bar: the open group's in its room, the others hidden.</summary>
        /// <summary>A group taken out of the bar is no longer the open one.</summary>
        internal void Removed(NavBarGroup group) { if (activeGroup == group) activeGroup = null; }
        internal void Relayout()
        {
            if (relayouting) return;
            relayouting = true;
            try { PlaceContainers(); } finally { relayouting = false; }
            Invalidate();
        }
        bool relayouting;
        void PlaceContainers()
        {
            foreach (var c in Controls.OfType<NavBarGroupControlContainer>().Where(c => !Groups.Any(g => g.ControlContainer == c)).ToList()) Controls.Remove(c);
            foreach (var g in Groups.Where(g => g.ControlContainer != null))
            {
                var c = g.ControlContainer;
                if (c.Parent != this) Controls.Add(c);
                c.Dock = DockStyle.None;
                bool open = g == ActiveGroup && g.Visible;
                if (open) c.Bounds = ContentBounds();
                c.Visible = open;
            }
        }
        protected override void OnLayout(LayoutEventArgs levent) { base.OnLayout(levent); Relayout(); }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            foreach (var group in VisibleGroups)
            {
                var r = HeaderBounds(group);
                g.FillRectangle(group == ActiveGroup ? SystemBrushes.ControlLight : SystemBrushes.Control, r);
                g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1);
                using (var bold = new Font(Font, FontStyle.Bold))
                    TextRenderer.DrawText(g, group.Caption, bold, Rectangle.Inflate(r, -6, 0), ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            }
            var open = ActiveGroup; var room = ContentBounds();
            if (open == null || open.ControlContainer != null || room.IsEmpty) return;
            var links = ShownLinks(open);
            for (int i = topLink, y = room.Top; i < links.Count && y < room.Bottom; i++, y += LinkHeight)
            {
                var r = new Rectangle(0, y, room.Width, LinkHeight);
                bool selected = links[i] == open.SelectedLink;
                if (selected) g.FillRectangle(SystemBrushes.Highlight, r);
                TextRenderer.DrawText(g, links[i].Caption, Font, Rectangle.Inflate(r, -8, 0), selected ? SystemColors.HighlightText : links[i].Item.Enabled ? ForeColor : SystemColors.GrayText, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            }
        }

        /// <summary>The left button on a header opens its group; on a link it selects the link and presses it.</summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            pressed = null;
            if (e.Button != MouseButtons.Left) return;
            var header = VisibleGroups.FirstOrDefault(g => HeaderBounds(g).Contains(e.Location));
            if (header != null) { ActiveGroup = header; return; }
            var link = LinkAt(e.Location);
            if (link == null || !link.Item.Enabled) return;
            SelectedLink = link;
            pressed = link;
            LinkPressed?.Invoke(this, new NavBarLinkEventArgs(link));
        }
        /// <summary>Releasing the button over the link pressed clicks it.</summary>
        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            var link = pressed; pressed = null;
            if (link != null && LinkAt(e.Location) == link) link.Item.RaiseLinkClicked(link);
        }
        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            var open = ActiveGroup;
            if (open == null || open.ControlContainer != null) return;
            topLink = Math.Max(0, Math.Min(topLink - Math.Sign(e.Delta) * 3, ShownLinks(open).Count - 1));
            Invalidate();
        }
    }
}
