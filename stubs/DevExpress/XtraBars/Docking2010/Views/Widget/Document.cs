// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.Document.
using System.Windows.Forms;

namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    /// <summary>A widget document: the control it shows in its cell of the view's table, maximized or not.</summary>
    public class Document : BaseDocument, System.ComponentModel.ISupportInitialize {
        public void BeginInit() { }
        public void EndInit() { }

        public Document() { }
        public Document(System.ComponentModel.IContainer container) { container?.Add(this); }
        public Control MaximizedControl { get; set; }
        public DocumentManager Manager { get; set; }
        public string ControlTypeName { get; set; }
        public int ColumnIndex { get; set; }
        public int RowIndex { get; set; }
        public int ColumnSpan { get; set; } = 1;
        public int RowSpan { get; set; } = 1;
        public int Width { get; set; }
        public int Height { get; set; }
        public void BeginUpdate() { }
        public void EndUpdate() { MaximizedControl?.PerformLayout(); }
        public bool IsFloating { get; set; }
        /// <summary>Docks a floating document back into the view's group.</summary>
        public void DockTo(StackGroup group) { IsFloating = false; }
        /// <summary>Docks the document beside another: below it (Vertical) or right of it (Horizontal), in the view's table.</summary>
        public void DockTo(BaseDocument target, System.Windows.Forms.Orientation orientation)
        {
            IsFloating = false;
            if (!(target is Document t)) return;
            bool below = orientation == System.Windows.Forms.Orientation.Vertical;
            DockedTo = t; DockedBelow = below;
            ColumnIndex = below ? t.ColumnIndex : t.ColumnIndex + t.ColumnSpan;
            RowIndex = below ? t.RowIndex + t.RowSpan : t.RowIndex;
        }
        /// <summary>The document this one was docked beside (null: it starts a column of the view's stack or free layout).</summary>
        internal Document DockedTo { get; private set; }
        internal bool DockedBelow { get; private set; }
        public DevExpress.Utils.AppearanceObject AppearanceCaption { get; } = new DevExpress.Utils.AppearanceObject();
        public DocumentProperties Properties { get; } = new DocumentProperties();
        public System.Collections.Generic.List<DevExpress.XtraEditors.ButtonPanel.IBaseButton> CustomHeaderButtons { get; } = new System.Collections.Generic.List<DevExpress.XtraEditors.ButtonPanel.IBaseButton>();
        /// <summary>Raised by RaiseCustomButtonClick for one of CustomHeaderButtons.</summary>
        public event System.EventHandler<ButtonEventArgs> CustomButtonClick;
        public void RaiseCustomButtonClick(IButton button) { CustomButtonClick?.Invoke(this, new ButtonEventArgs(button)); }
        public event System.EventHandler Maximized;
        public event System.EventHandler Restored;
        bool maximized;
        WidgetContainer maximizedHost;
        /// <summary>Maximized: the handlers set up MaximizedControl, then (unless a handler restored the document) it is shown
        /// over the view in a container of its own, filling the view's container, with a header that restores it; restored:
        /// it is taken away before the handlers run (a handler may maximize again).</summary>
        internal void RaiseMaximized()
        {
            if (maximized) return;
            maximized = true;
            Maximized?.Invoke(this, System.EventArgs.Empty);
            if (maximized) ShowMaximized(true);
        }
        internal void RaiseRestored()
        {
            if (!maximized) return;
            maximized = false;
            ShowMaximized(false);
            Restored?.Invoke(this, System.EventArgs.Empty);
        }
        void ShowMaximized(bool show)
        {
            var host = Control?.Parent as WidgetContainer;
            Control container = host?.Parent?.Parent;
            if (!show) { if (maximizedHost != null) maximizedHost.Parent?.Controls.Remove(maximizedHost); return; }
            if (MaximizedControl == null || container == null) return;
            if (maximizedHost == null) maximizedHost = new WidgetContainer { Document = this, ShowsMaximized = true, Dock = DockStyle.Fill };
            maximizedHost.Manager = host.Manager;
            MaximizedControl.Dock = DockStyle.Fill;
            if (MaximizedControl.Parent != maximizedHost) maximizedHost.Controls.Add(MaximizedControl);
            if (maximizedHost.Parent != container) container.Controls.Add(maximizedHost);
            maximizedHost.BringToFront();
        }
    }
}
