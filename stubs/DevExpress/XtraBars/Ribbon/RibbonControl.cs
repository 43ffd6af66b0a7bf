// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonControl (a tool strip whose buttons raise the items' ItemClick).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Menu;

namespace DevExpress.XtraBars.Ribbon
{
    /// <summary>A tool strip that wraps its items into as many rows as they need: a tab a visible page (a click selects the
    /// page) on the first row, then the items of the selected page's visible groups (a separator between groups), then the
    /// quick access and page header items. Items set to Never, and the items of hidden pages and groups, are not shown.</summary>
    public class RibbonControl : ToolStrip, ISupportInitialize, IDXMenuManager
    {
        public RibbonOptionsSearchMenu OptionsSearchMenu { get; } = new RibbonOptionsSearchMenu();
        private readonly RibbonBarItems _items;
        public RibbonControl()
        {
            Pages = new RibbonPageCollection { Owner = this };
            _items = new RibbonBarItems(this);
            Manager = new RibbonBarManager(this);
            Dock = DockStyle.Top;
            LayoutStyle = ToolStripLayoutStyle.Flow;
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public ImageOptions ApplicationButtonImageOptions { get; } = new ImageOptions();
        public BarAndDockingController Controller { get; set; }
        /// <summary>The controller set, else one made for this ribbon.</summary>
        public BarAndDockingController GetController() { return Controller ?? (Controller = new BarAndDockingController()); }
        protected override void Dispose(bool disposing)
        {
            if (disposing) Controller?.Dispose();
            base.Dispose(disposing);
        }
        public BarItem ExpandCollapseItem { get; } = new BarButtonItem();
        public BarItem SearchEditItem { get; } = new BarButtonItem();
        public RibbonStatusBar StatusBar { get; set; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public DevExpress.XtraGrid.GridControl.RepositoryItemList RepositoryItems { get; } = new DevExpress.XtraGrid.GridControl.RepositoryItemList();
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public new RibbonBarItems Items => _items;
        /// <summary>The ribbon's bar manager; its Items are the ribbon's items.</summary>
        public RibbonBarManager Manager { get; }
        /// <summary>Raised before the ribbon's right-click menu is shown; the stand-in shows none.</summary>
        public event RibbonCustomizationMenuEventHandler ShowCustomizationMenu;
        public int MaxItemId { get; set; }
        public object Images { get; set; }
        public object LargeImages { get; set; }
        public DefaultBoolean ShowApplicationButton { get; set; }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public BarItemLinkCollection PageHeaderItemLinks { get; } = new BarItemLinkCollection();
        public RibbonControlStyle RibbonStyle { get; set; }
        /// <summary>The floating mini toolbars of the ribbon (kept, not shown).</summary>
        public System.Collections.Generic.List<RibbonMiniToolbar> MiniToolbars { get; } = new System.Collections.Generic.List<RibbonMiniToolbar>();
        public ShowPageHeadersMode ShowPageHeadersMode { get; set; }
        public RibbonQuickAccessToolbarLocation ToolbarLocation { get; set; }
        public RibbonQuickAccessToolbar Toolbar { get; } = new RibbonQuickAccessToolbar();
        /// <summary>The quick access items under their older name (the toolbar's ItemLinks).</summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public BarItemLinkCollection QuickToolbarItemLinks => Toolbar.ItemLinks;
        public DefaultBoolean ShowExpandCollapseButton { get; set; }
        public CommandLayout CommandLayout { get; set; }
        public bool Minimized { get; set; }
        public bool AutoSizeItems { get; set; }
        public bool ShowToolbarCustomizeItem { get; set; } = true;
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public RibbonPageCollection Pages { get; }
        public RibbonPageCategoryCollection PageCategories { get; } = new RibbonPageCategoryCollection();
        public BarManagerCategoryCollection Categories { get; } = new BarManagerCategoryCollection();
        RibbonPage selectedPage;
        public event RibbonPageChangingEventHandler SelectedPageChanging;
        /// <summary>The page shown (the first page until one is chosen); SelectedPageChanging can refuse a change, SelectedPageChanged follows one.</summary>
        public RibbonPage SelectedPage
        {
            get { return selectedPage ?? (Pages.Count > 0 ? Pages[0] : null); }
            set { if (value == selectedPage) return; var e = new RibbonPageChangingEventArgs(value); SelectedPageChanging?.Invoke(this, e); if (e.Cancel) return; selectedPage = value; RequestLayout(); SelectedPageChanged?.Invoke(this, System.EventArgs.Empty); }
        }
        public event System.EventHandler SelectedPageChanged;

        bool layoutPending;
        readonly List<ToolStripItem> tabs = new List<ToolStripItem>();
        ToolStripLabel rowEnd;
        /// <summary>Shows the strip again once the running event is done (a page, group or item shown or hidden, a page selected).</summary>
        internal void RequestLayout()
        {
            if (layoutPending || !IsHandleCreated || IsDisposed) return;
            layoutPending = true;
            BeginInvoke(new Action(() => { layoutPending = false; ShowSelectedPage(); }));
        }
        protected override void OnHandleCreated(EventArgs e) { base.OnHandleCreated(e); ShowSelectedPage(); }
        void ShowSelectedPage()
        {
            if (IsDisposed) return;
            SuspendLayout();
            base.Items.Clear();
            tabs.Clear();
            foreach (var page in Pages.Where(p => p.Visible))
            {
                var tab = new ToolStripButton(page.Text) { Checked = page == SelectedPage, AutoToolTip = false };
                tab.Click += (s, e) => SelectedPage = page;
                tabs.Add(tab);
            }
            rowEnd = tabs.Count == 0 ? null : new ToolStripLabel { AutoSize = false, Height = 1 };
            base.Items.AddRange(tabs.Concat(rowEnd == null ? new ToolStripItem[0] : new ToolStripItem[] { rowEnd }).ToArray());
            var shown = new HashSet<BarItem>(StatusBar?.ItemLinks ?? Enumerable.Empty<BarItem>());
            var groups = SelectedPage != null && SelectedPage.Visible ? SelectedPage.Groups.Where(g => g.Visible).Select(g => g.ItemLinks.AsEnumerable()) : Enumerable.Empty<IEnumerable<BarItem>>();
            bool any = false;
            foreach (var links in groups.Concat(new[] { Toolbar.ItemLinks.Concat(PageHeaderItemLinks) }))
            {
                var items = links.Where(i => i != null && shown.Add(i)).ToList();
                if (!items.Any(i => i.Visible)) continue;
                if (any) base.Items.Add(new ToolStripSeparator());
                any = true;
                foreach (var i in items) base.Items.Add(i.Strip);
            }
            ResumeLayout();
        }
        /// <summary>The tabs' row ends with an empty label as wide as the rest of the row.</summary>
        protected override void OnLayout(LayoutEventArgs e)
        {
            if (rowEnd != null) rowEnd.Width = Math.Max(0, DisplayRectangle.Width - tabs.Sum(t => t.GetPreferredSize(Size.Empty).Width + t.Margin.Horizontal) - rowEnd.Margin.Horizontal - 1);
            base.OnLayout(e);
        }
        internal void ShowItem(BarItem item) { item.Ribbon = this; RequestLayout(); }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
