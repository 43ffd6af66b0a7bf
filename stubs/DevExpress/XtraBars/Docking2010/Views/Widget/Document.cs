// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.Document.
using System.Windows.Forms;

namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    /// <summary>A widget document: the control it shows, maximized or not.</summary>
    public class Document : BaseDocument
    {
        public Control MaximizedControl { get; set; }
        public DocumentManager Manager { get; set; }
        public event System.EventHandler Maximized;
        public event System.EventHandler Restored;
        internal void RaiseMaximized() { Maximized?.Invoke(this, System.EventArgs.Empty); }
        internal void RaiseRestored() { Restored?.Invoke(this, System.EventArgs.Empty); }
    }
}
