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
            ColumnIndex = below ? t.ColumnIndex : t.ColumnIndex + t.ColumnSpan;
            RowIndex = below ? t.RowIndex + t.RowSpan : t.RowIndex;
        }
        public DevExpress.Utils.AppearanceObject AppearanceCaption { get; } = new DevExpress.Utils.AppearanceObject();
        public DocumentProperties Properties { get; } = new DocumentProperties();
        public System.Collections.Generic.List<DevExpress.XtraEditors.ButtonPanel.IBaseButton> CustomHeaderButtons { get; } = new System.Collections.Generic.List<DevExpress.XtraEditors.ButtonPanel.IBaseButton>();
        /// <summary>Raised by RaiseCustomButtonClick for one of CustomHeaderButtons.</summary>
        public event System.EventHandler<ButtonEventArgs> CustomButtonClick;
        public void RaiseCustomButtonClick(IButton button) { CustomButtonClick?.Invoke(this, new ButtonEventArgs(button)); }
        public event System.EventHandler Maximized;
        public event System.EventHandler Restored;
        /// <summary>Maximized: the handlers set up MaximizedControl, then it is shown over the view (in the view's container,
        /// filling it); restored: it is taken away before the handlers run (a handler may maximize again).</summary>
        internal void RaiseMaximized() { Maximized?.Invoke(this, System.EventArgs.Empty); ShowMaximized(true); }
        internal void RaiseRestored() { ShowMaximized(false); Restored?.Invoke(this, System.EventArgs.Empty); }
        void ShowMaximized(bool show)
        {
            Control container = Control?.Parent?.Parent?.Parent;
            if (MaximizedControl == null || container == null) return;
            if (!show) { container.Controls.Remove(MaximizedControl); return; }
            MaximizedControl.Dock = DockStyle.Fill;
            if (MaximizedControl.Parent != container) container.Controls.Add(MaximizedControl);
            MaximizedControl.BringToFront();
        }
    }
}
