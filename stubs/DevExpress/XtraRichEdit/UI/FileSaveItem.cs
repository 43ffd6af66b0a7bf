// Stand-in for the DevExpress library: DevExpress.XtraRichEdit.UI.FileSaveItem.
namespace DevExpress.XtraRichEdit.UI
{
    /// <summary>The rich-edit bar item of the FileSave command: its controller runs it on its control. Its caption is the
    /// command's (the designer sets none).</summary>
    public class FileSaveItem : DevExpress.XtraBars.BarButtonItem
    {
        public FileSaveItem() { Caption = "Save"; }
    }
}
