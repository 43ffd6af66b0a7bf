// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonControl (a tool strip whose buttons raise the items' ItemClick).
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Menu;

namespace DevExpress.XtraBars.Ribbon
{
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
            set { if (value == selectedPage) return; var e = new RibbonPageChangingEventArgs(value); SelectedPageChanging?.Invoke(this, e); if (e.Cancel) return; selectedPage = value; SelectedPageChanged?.Invoke(this, System.EventArgs.Empty); }
        }
        public event System.EventHandler SelectedPageChanged;
        internal void ShowItem(BarItem item) => base.Items.Add(item.Strip);
        public void BeginInit() { }
        public void EndInit() { }
    }
}
