// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.DocumentEventArgs.
using System;

namespace DevExpress.XtraBars.Docking2010.Views
{
    public class DocumentEventArgs : EventArgs
    {
        public DocumentEventArgs(BaseDocument document) { Document = document; }
        public BaseDocument Document { get; }
    }
}
