// Stand-in for the DevExpress library: DevExpress.XtraTab.XtraTabControl.
using System.Windows.Forms;

namespace DevExpress.XtraTab
{
    public class XtraTabControl : TabControl, System.ComponentModel.ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        /// <summary>Holds the layout while pages change; EndUpdate lays them out again.</summary>
        public void BeginUpdate() { SuspendLayout(); }
        public void EndUpdate() { ResumeLayout(true); }
        XtraTabPage lastPage;
        /// <summary>Whether the header texts run across or up; the WinForms tabs are drawn as they are.</summary>
        public TabOrientation HeaderOrientation { get; set; }
        public TabButtons HeaderButtons { get; set; } = TabButtons.Default;
        /// <summary>A hidden page is not selected.</summary>
        public XtraTabPage SelectedTabPage { get { return SelectedTab as XtraTabPage; } set { if (value == null || value.PageVisible) SelectedTab = value; } }
        /// <summary>The index in TabPages, hidden pages counted.</summary>
        public int SelectedTabPageIndex
        {
            get { return Pages.IndexOf(SelectedTabPage); }
            set { if (value >= 0 && value < Pages.Count) SelectedTabPage = Pages[value]; }
        }
        public event TabPageChangingEventHandler SelectedPageChanging;
        public event TabPageChangedEventHandler SelectedPageChanged;
        protected override void OnSelecting(TabControlCancelEventArgs e)
        {
            base.OnSelecting(e);
            if (e.TabPage is XtraTabPage page && !page.PageEnabled) { e.Cancel = true; return; }
            var args = new TabPageChangingEventArgs(lastPage, e.TabPage as XtraTabPage);
            SelectedPageChanging?.Invoke(this, args);
            if (args.Cancel) e.Cancel = true;
        }
        protected override void OnSelectedIndexChanged(System.EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            var prev = lastPage;
            lastPage = SelectedTabPage;
            SelectedPageChanged?.Invoke(this, new TabPageChangedEventArgs(prev, lastPage));
        }
        /// <summary>Which header buttons show; kept, the WinForms tabs show their own.</summary>
        public DevExpress.Utils.DefaultBoolean HeaderAutoFill { get; set; }
        /// <summary>Whether the tab headers show; kept, the WinForms tabs show their own.</summary>
        public DevExpress.Utils.DefaultBoolean ShowTabHeader { get; set; }
        /// <summary>Where the headers stand, as the TabControl's Alignment.</summary>
        public TabHeaderLocation HeaderLocation
        {
            get { return (TabHeaderLocation)(int)Alignment; }
            set { Alignment = (TabAlignment)(int)value; }
        }
        /// <summary>All pages in their order; the underlying TabControl holds the visible ones as its tabs.</summary>
        internal readonly System.Collections.Generic.List<XtraTabPage> Pages = new System.Collections.Generic.List<XtraTabPage>();
        public new XtraTabPageCollection TabPages { get { return new XtraTabPageCollection(this); } }
        /// <summary>Shows a tab for each visible page, in the pages' order, and none for a hidden one.</summary>
        internal void ShowTabs()
        {
            var tabs = base.TabPages;
            int at = 0;
            foreach (var p in Pages)
            {
                if (!p.PageVisible) { tabs.Remove(p); continue; }
                if (!tabs.Contains(p)) tabs.Insert(at, p);
                at++;
            }
        }
    }
}
