// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.CalcPreviewTextEventArgs.
using System;

namespace DevExpress.XtraGrid.Views.Grid
{
    public class CalcPreviewTextEventArgs : EventArgs
    {
        public CalcPreviewTextEventArgs(int rowHandle, string previewText) { RowHandle = rowHandle; PreviewText = previewText; }
        public int RowHandle { get; }
        public string PreviewText { get; set; }
    }
}
