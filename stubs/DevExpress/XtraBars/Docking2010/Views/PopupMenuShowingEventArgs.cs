// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.PopupMenuShowingEventArgs.

namespace DevExpress.XtraBars.Docking2010.Views
{
    /// <summary>A view's context menu about to open; Cancel keeps it closed.</summary>
    public class PopupMenuShowingEventArgs : System.ComponentModel.CancelEventArgs
    {
        public PopupMenuShowingEventArgs(BaseDocument document, System.Drawing.Point point) { Document = document; Point = point; }
        public BaseDocument Document { get; }
        public System.Drawing.Point Point { get; }
    }
}
