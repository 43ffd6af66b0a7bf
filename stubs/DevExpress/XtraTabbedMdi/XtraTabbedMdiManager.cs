// Stand-in for the DevExpress library: DevExpress.XtraTabbedMdi.XtraTabbedMdiManager.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraTabbedMdi
{
    /// <summary>Keeps a page for every MDI child of MdiParent: a child shown adds a page (PageAdded), a child closed removes
    /// it (PageRemoved), the active child is the selected page (SelectedPageChanged). Tabs are not drawn; pages do not float.</summary>
    public class XtraTabbedMdiManager : Component, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        Form mdiParent;
        XtraMdiTabPage selected;
        public XtraTabbedMdiManager() { }
        public XtraTabbedMdiManager(IContainer container) { container?.Add(this); }
        public List<XtraMdiTabPage> Pages { get; } = new List<XtraMdiTabPage>();
        /// <summary>
        /// These three are only stored and nothing here reads them, so close buttons and drag modes
        /// change nothing, unlike in the library.
        /// </summary>
        public DevExpress.XtraTab.ClosePageButtonShowMode ClosePageButtonShowMode { get; set; }
        public DevExpress.Utils.DefaultBoolean FloatOnDrag { get; set; }
        public FloatPageDragMode FloatPageDragMode { get; set; }
        public event EventHandler<MdiTabPageEventArgs> PageAdded;
        public event EventHandler<MdiTabPageEventArgs> PageRemoved;
        public event EventHandler SelectedPageChanged;
        /// <summary>
        /// Nothing here raises this or FloatMDIChildActivated, while the library raises
        /// BeginFloating as a dragged page starts to float.
        /// </summary>
        public event EventHandler<FloatingCancelEventArgs> BeginFloating;
        public event EventHandler FloatMDIChildActivated;
        public XtraMdiTabPage SelectedPage
        {
            get { return selected; }
            set { if (selected == value) return; selected = value; if (value?.MdiChild != null && mdiParent != null && mdiParent.ActiveMdiChild != value.MdiChild) value.MdiChild.Activate(); SelectedPageChanged?.Invoke(this, EventArgs.Empty); }
        }
        public Form MdiParent
        {
            get { return mdiParent; }
            set { if (mdiParent != null) mdiParent.MdiChildActivate -= OnChildActivate; mdiParent = value; if (value != null) value.MdiChildActivate += OnChildActivate; }
        }
        void OnChildActivate(object sender, EventArgs e)
        {
            var child = mdiParent.ActiveMdiChild;
            if (child == null) { SelectedPage = null; return; }
            var page = Pages.Find(p => p.MdiChild == child);
            if (page == null)
            {
                page = new XtraMdiTabPage(child);
                Pages.Add(page);
                child.FormClosed += (s, a) => { Pages.Remove(page); if (selected == page) SelectedPage = null; PageRemoved?.Invoke(this, new MdiTabPageEventArgs(page)); };
                PageAdded?.Invoke(this, new MdiTabPageEventArgs(page));
            }
            SelectedPage = page;
        }
    }
}
