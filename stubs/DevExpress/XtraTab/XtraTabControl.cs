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
        public XtraTabPage SelectedTabPage { get { return SelectedTab as XtraTabPage; } set { SelectedTab = value; } }
        public int SelectedTabPageIndex { get { return SelectedIndex; } set { SelectedIndex = value; } }
        public event TabPageChangingEventHandler SelectedPageChanging;
        public event TabPageChangedEventHandler SelectedPageChanged;
        protected override void OnSelecting(TabControlCancelEventArgs e)
        {
            base.OnSelecting(e);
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
        public new XtraTabPageCollection TabPages { get { return new XtraTabPageCollection(this); } }
    }
}
