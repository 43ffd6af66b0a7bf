// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.DocumentCancelEventArgs.

namespace DevExpress.XtraBars.Docking2010.Views
{
    public class DocumentCancelEventArgs : System.ComponentModel.CancelEventArgs
    {
        public DocumentCancelEventArgs(BaseDocument document) { Document = document; }
        public BaseDocument Document { get; }
    }
}
